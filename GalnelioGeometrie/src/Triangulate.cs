using System;
using System.Collections.Generic;
using Galnelio.Geometrie.Data;

namespace Galnelio.Geometrie
{
    /// <summary>
    /// A static class thats computes a partition of a <see cref="Polygon">Polygon</see>
    /// </summary>
    public static class Triangulate
    {
        private static double getTriangleListArea(List<Triangle> triangles)
        {
            double ret = 0;
            // Sum of Heron areas of the triangles. An empty list gives 0.
            foreach (var triangle in triangles) ret += triangle.getArea();
            return ret;
        }

        /// <summary>
        /// Calucates the partition of a given <see cref="Polygon">Polygon</see> point list
        /// </summary>
        /// <param name="pPoints"><see cref="Polygon">Polygon</see> point list</param>
        /// <returns><see cref="Triangle">Triangle</see> list representing the partition</returns>
        public static List<Triangle> doTriangulation(List<Point> pPoints)
        {
            // Brute force: every combination of three points is built, filtered by midpoint and
            // outline crossing tests, then thinned by dropping crossing triangles.
            List<Triangle> tris = new List<Triangle>();

            // A Polygon with three points is a single Triangle
            if (pPoints.Count == 3)
            {
                // Exactly three points are returned as one triangle, with no checks.
                tris.Add(new Triangle(pPoints[0], pPoints[1], pPoints[2]));
                return tris;
            }

            // Go trough all the Points of a Polygon
            for (var startPoint = 0; startPoint < pPoints.Count - 2; startPoint++)
            {
                for (var checkPoint = startPoint + 1; checkPoint < pPoints.Count - 1; checkPoint++)
                {
                    for (var endPoint = checkPoint + 1; endPoint < pPoints.Count; endPoint++)
                    {
                        // Yields n choose 3 candidates, for example 10 for five points. Fewer than
                        // three points yield none, and validTris[0] below then throws.
                        tris.Add(new Triangle(pPoints[startPoint], pPoints[checkPoint], pPoints[endPoint]));
                    }
                }
            }

            // Creating our Polygon with a list of points
            List<Point> list = new List<Point>();
            list.AddRange(pPoints);
            // The first point is repeated to close the outline, so Polygon.containsPoint adds no
            // closing edge of its own.
            list.Add(pPoints[0]);
            Polygon P = new Polygon(list);

            // A list that stores the valid triangles of our Polygon
            List<Triangle> validTris = new List<Triangle>();

            // Go trough all Triangles 
            foreach (var tri in tris)
            {
                // Start out with the assumtion that the triangles Lines dont leave the Polygon
                Boolean valid = true;
                
                // check if the midpoints of the Lines of the Triangle are in the Polygon 
                foreach (var line in tri.getLines())
                {
                    // The edge midpoints are tested. Points on the outline count as inside,
                    // so polygon edges and diagonals along the border pass.
                    if (!P.containsPoint(line.getMidpoint())) valid = false;

                    // A line that crosses an outline edge leaves the Polygon somewhere
                    for (var k = 0; k < pPoints.Count; k++)
                    {
                        if (line.intersects(new Line(pPoints[k], pPoints[(k + 1) % pPoints.Count]))) valid = false;
                    }
                }

                // If all of the Triangles Lines are in the Polygon it is a valid Triangle
                if (valid) validTris.Add(tri);
            }

            /*
             * This removes the overlapping Triangles
             */

            // Variables to iterate through the list an storing the frist valid triangle
            Triangle firstRemove = validTris[0];
            // The first valid triangle is always kept, and later ones whose edges cross it are
            // dropped.
            var removeLines = firstRemove.getLines();

            // New List to store the Triangles that are kept
            var keptTris = new List<Triangle>();
            keptTris.Add(firstRemove);

            /*
             * This removes all the Triangles that overlap the first valid Triangle
             */
            for (var i = 1; i < validTris.Count; i++)
            {
                var intersects = false;

                foreach (var lineOne in validTris[i].getLines())
                {
                    foreach (var lineTwo in removeLines)
                    {
                        // Parallel or collinear edges never count as intersecting, so triangles
                        // sharing an edge both survive.
                        if (lineOne.intersects(lineTwo))
                        {
                            intersects = true;
                            break;
                        }
                    }
                    if (intersects) break;
                }
                if (!intersects) keptTris.Add(validTris[i]);
            }
            
            /*
             * This removes all the overlapping triangles left
             * They are removed without changing the original order of the remaining triangles
             */

            /*
             * Variables 
             * current controls on which object in the Triangle list we are currently iterating on
             * done is to cancel the while loops when we reach the end of the list
             */
            var current = 0;
            var done = false;

            // This loop runs trough the list of all the remaining Triangles 
            while (!done)
            {
                // Get Lines of the current iterated Triangle
                var keptLines = keptTris[current].getLines();

                // List that controls the Triangles that are overlapping the current iterated Triangle 
                var toBeRemoved = new List<int>();
                toBeRemoved.Clear();

                // This loop iterates trough all the remaining Triangles left in the list and all their Lines
                for (var i = current + 1; i < keptTris.Count; i++)
                {
                    var intersects = false;

                    // Iterating through all the Lines of the current iterated Triangle
                    foreach (var keptLineOne in keptLines)
                    {
                        // Iterating through all the Lines of the compared Triangle
                        foreach (var keptLineTwo in keptTris[i].getLines())
                        {
                            if (keptLineOne.intersects(keptLineTwo))
                            {
                                intersects = true;
                                break;
                            }
                        }
                        if (intersects) break;
                    }
                    // If any Line of any Triangle is intersecting it will be added to the toBeRemoved List
                    if (intersects) if (!toBeRemoved.Contains(i)) toBeRemoved.Add(i);
                }
 
                // End the loop if all the Triangles in the list have been iterated
                if (current == keptTris.Count - 1)
                {
                    done = true;
                }
                //else the Triangles overlapping the current iterated Triangle will be removed
                else
                {
                    if (toBeRemoved.Count == 0)
                    {
                        current++;
                    }
                    else
                    {
                        // The indices in toBeRemoved refer to the list before removal. Rebuilding
                        // in one pass avoids the index shifts that repeated RemoveAt would cause.
                        var safeList = new List<Triangle>();
                        safeList.AddRange(keptTris);
                        keptTris.Clear();
                        for (var i = 0; i < safeList.Count; i++)
                        {
                            if (!toBeRemoved.Contains(i))
                                keptTris.Add(safeList[i]);
                        }
                        /*
                         * Since the switch of two Triangles (to the order where the second overlapping triangle is 
                         * on a point bigger than one of the already checked triangles) cant be ruled
                         * out, it's gonna do a overall simple renewal check 
                         */
                        current = 0;
                    }
                }
            }

            /*
             * Removes the Triangles that have doublicate points
             */
            while (true)
            {
                // Degenerate triangles have two corners within 0.0001 of each other.
                bool removedOne = false;

                for (int i = 0; i < keptTris.Count; i++)
                {
                    //two points are the same => the triangle is degenerated
                    if (keptTris[i].PointA.Equals(keptTris[i].PointB) ||
                        keptTris[i].PointA.Equals(keptTris[i].PointC) ||
                        keptTris[i].PointB.Equals(keptTris[i].PointC))
                    {
                        removedOne = true;
                        keptTris.RemoveAt(i);
                        // RemoveAt shifts later indices, so the scan restarts from the beginning
                        // after each removal.
                        break;
                    }
                }

                if (!removedOne)
                {
                    break;
                }
            }
            
            // Surviving triangles keep the order in which candidates were generated.
            return keptTris;
        }
    }
}
