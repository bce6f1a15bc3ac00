using System.Collections.Generic;
using Galnelio.Geometrie.Data;

namespace Galnelio.Geometrie
{
    /// <summary>
    /// Graham scan over a caller-owned list. The list is reordered in place so that the hull
    /// vertices come first. Point coordinates are shifted and then shifted back during the scan.
    /// </summary>
    public class ConvexHull
    {
        //n points, p list, h hull vertices

        private List<Point> p;
        private int n;
        private int h;

        #region functions
        private void exchange(int i, int j)
        {
            Point temp = p[i];
            p[i] = p[j];
            p[j] = temp;
        }

        private void makeRelTo(Point p0)
        {
            int i;
            Point n0 = new Point(p0);
            for (i = 0; i < n; i++)
            {
                p[i].makeRelTo(n0);
            }
        }

        private int indexOfLowestPoint()
        {
            int j, m;
            m = 0;
            for (j = 1; j < n; j++)
            {
                if ((p[j].Y < p[m].Y) ||
                     ((p[j].Y == p[m].Y) && (p[j].X < p[m].X)))
                    m = j;
            }
            return m;
        }

        private bool isConvex(int i)
        {
            return p[i].isConvex(p[i - 1], p[i + 1]);
        }

        private void quicksort(int lo, int hi)
        {
            int i, j;
            Point w;

            i = lo;
            j = hi;
            w = p[(lo + hi) / 2];
            while (i <= j)
            {
                while (p[i].isLess(w)) i++;
                while (w.isLess(p[j])) j--;
                if (i <= j)
                {
                    exchange(i++, j--);
                }
            }
            if (lo < j) quicksort(lo, j);
            if (i < hi) quicksort(i, hi);
        }

        private void sort()
        {
            quicksort(1, n - 1);
        }

        // use grahamscan to find a convex hull of the points
        private void grahamScan()
        {
            int i, k;
            Point q0;
            // The lowest point (leftmost on ties) becomes the pivot at index 0 and never moves,
            // which is why sorting starts at index 1.
            exchange(0, indexOfLowestPoint());
            // This is a copy because makeRelTo turns p[0] itself into 0/0, and the pivot's
            // original position is still needed at the end.
            q0 = new Point(p[0]);
            makeRelTo(q0);
            // Sorts by angle around the pivot using the cross product. Collinear points are
            // ordered farthest first.
            sort();
            // Subtracting the reversed pivot adds the pivot back, so the points return to their
            // original coordinates.
            makeRelTo(q0.reversed());
            k = 3;
            for (i = 3; i < n; i++)
            {
                exchange(k, i);
                while (!isConvex(k - 1)) exchange(k - 1, k--);
                k++;
            }
            h = k;
        }
        #endregion

        /// <summary>
        /// Computes the Convex Hull of a given Point List <paramref name="p"/>
        /// </summary>
        /// <param name="p"><see cref="Point"/> List to evaluate</param>
        /// <returns>Number of the outlining Points of the Convex Hull, which are placed at the start of the <see cref="Point">Point</see> List</returns>
        public int computeHull(ref List<Point> p)
        {
            this.p = p;
            n = p.Count;
            // Fewer than three points are left untouched, and all of them count as hull points.
            if (n < 3) return n;
            h = 0;
            grahamScan();
            return h;
        }
    }
}
