using System;
using System.Collections.Generic;

namespace Galnelio.Geometrie.Data
{
    /// <summary>
    /// Class that stores an ordered list of <see cref="Point">Points</see>
    /// </summary>
    public class Polygon
    {
        /// <summary>
        /// Points are kept in outline order. The outline is closed through getLines and
        /// through the crossing loop in containsPoint.
        /// </summary>
        private List<Point> _points;

        #region Construktors

        /// <summary>
        /// Basic Construktor for the class <see cref = "Polygon" >Polygon</see>
        /// </summary>
        public Polygon()
        {
            Points = new List<Point>();
        }

        /// <summary>
        /// Construktor for the class <see cref = "Polygon" >Polygon</see> where the currenct <see cref = "Point" >Points</see> 
        /// are directly accessable
        /// </summary>
        /// <param name="pPoints"><see cref="Polygon"> Point List</see> of the <see cref = "Polygon" >Polygon</see></param>
        public Polygon(List<Point> pPoints)
            : this()
        {
            // The list is copied, but the Point instances are shared with the caller.
            Points.AddRange(pPoints);
        }

        #endregion

        #region Properties
        /// <summary>
        /// Gets or sets the <see cref = "Point" >Points</see> of the current <see cref = "Polygon" >Polygon</see>
        /// </summary>
        public List<Point> Points
        {
            get { return _points; }
            set { _points = value; }
        }
        #endregion

        #region Functions

        /// <summary>
        /// Gets all the <see cref = "Line" >Lines</see> of the current <see cref = "Polygon" >Polygon</see>
        /// </summary>
        /// <returns>List of <see cref = "Polygon" >Polygon</see> <see cref = "Line" >Lines</see></returns>
        public List<Line> getLines()
        {
            var lines = new List<Line>();

            // Adds the last and first Point to form one <see cref = "Line" >Line</see>
            lines.Add(new Line(Points[Points.Count - 1], Points[0]));

            for (var i = 0; i < Points.Count - 1; i++)
            {
                // Addes all the <see cref = "Line" >Lines</see> with each Point and the next one
                lines.Add(new Line(Points[i], Points[i + 1]));
            }

            return lines;
        }

        // Test if a point is Left|On|Right of an infinite 2D line.
        // Input: Point P,Point P1,Point P2
        // Return: >0 for P left of the line through P1 and P2
        //         =0 for P  on the line
        //         <0 for P  right of the line
        // See: mathworld.wolfram.com/TriangleArea.html
        private double isLeft(Point p1, Point p2, Point p)
        {
            return ((p2.X - p1.X)*(p.Y - p1.Y) - (p.X - p1.X)*(p2.Y - p1.Y));
        }

        /// <summary>
        /// Determines whether the current <see cref="Polygon">Polygon</see> contains a given <see cref="Point">Point</see>
        /// </summary>
        /// <param name="p"><see cref="Point">Point</see> to check</param>
        /// <returns>Is Point contained in the <see cref="Polygon">Polygon</see></returns>
        public bool containsPoint(Point p)
        {
            // Casts a ray toward +X. An odd number of crossings means the point is inside.
            int num = 0; // Number of edges crossed by the ray cast
            bool point_on_edge = true; // Is the Point on an Edge?

            Point curr, next;
            var epsilon = 1E-13;

            // Loops through all the edges of the <see cref="Polygon">Polygon</see>
            curr = Points[0];
            // The loop pairs consecutive entries and wraps from last to first, unless the list
            // already repeats its first point at the end.
            var edgeEnd = Points.Count;
            if (Points[Points.Count - 1].X != Points[0].X || Points[Points.Count - 1].Y != Points[0].Y)
                edgeEnd++;
            for (var i = 1; i < edgeEnd; ++i)
            {
                // == compares references here, so this exits early only for the very same Point
                // instance.
                if (p == curr)
                {
                    return point_on_edge;
                }
                // The modulo wraps the closing edge back to Points[0].
                next = Points[i%Points.Count];

                if (p.Y < Math.Min(curr.Y, next.Y) || p.Y > Math.Max(curr.Y, next.Y))
                    curr = next;
                    // Ignore edges completely above or below the Point.
                else
                {
                    if (p.Y > Math.Min(curr.Y, next.Y) && p.Y < Math.Max(curr.Y, next.Y))
                        // Handle normal and horizontal edges
                    {
                        if (p.X <= Math.Max(curr.X, next.X))
                            // Is the Point no right of the Polygon segment?
                        {
                            //Check if the Point is on a horizontal edge
                            if (curr.Y == next.Y && p.X >= Math.Min(curr.X, next.X))
                                return true; // It is on an edge on a horizontal line
                            //if this gets passed it isn't on an horizontal edge
                            if (curr.X == next.X)
                                // Is it a vertical line?
                            {
                                // Does it lie on the vertical line
                                if (curr.X == p.X) return true;
                                // Point is vertically aligned with the two end points
                                ++num;
                            }
                            else // Calculate the edge to Point intercept
                            {
                                // The X of the edge at height p.Y. Example: edge (0,0)-(4,2) with
                                // p.Y = 1 gives 2.
                                var x_int = (p.Y - curr.Y)*(next.X - curr.X)/(next.Y - curr.Y) + curr.X;
                                // If the Point is close to the edge, return that it's contained
                                if (Math.Abs(p.X - x_int) < epsilon)
                                    return true;

                                if (p.X < x_int)
                                    // To the left of the intercept => this is a good ray cast
                                    ++num; // otherwise, ray was cast to the right and should be ignored
                            }
                        }
                        // else Point was to the right of the Polygon, ignore for ray cast
                    }
                    else if (p.Y == next.Y && p.X <= next.X)
                        // Point is a corner so need to determine if the corner 
                        // is a +ve or -ve corner
                    {
                        // At a vertex, the following edge decides whether the outline passes
                        // through or turns back.
                        var end = Points[(i + 1)%Points.Count];
                        if (p.Y >= Math.Min(curr.Y, end.Y) && p.Y <= Math.Max(curr.Y, end.Y))
                            // This handles corners overlapping the x-axis.
                            ++num;
                        else
                            // Note: Add 2 to handle Points on the X-axis.
                            num += 2;
                    }
                    curr = next;
                }
            }

            // With an even count, the point is still contained if any outline line holds it within
            // 0.0001.
            if (num % 2 == 0)
            {
                foreach(var line in getLines())
                {
                    if (line.containsPoint(p))
                        return true;
                }
                return false;
            }
            else
                return true;
        }

        #endregion
    }
}
