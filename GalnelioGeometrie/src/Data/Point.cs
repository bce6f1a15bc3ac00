using System;

namespace Galnelio.Geometrie.Data
{
    /// <summary>
    /// Class that stores a point
    /// </summary>
    public class Point
    {
        private double _x;
        private double _y;

        /// <summary>
        /// Gets or sets the local x position of the <see cref="Point">Point</see>
        /// </summary>
        public double X
        {
            get { return _x; }
            set { _x = value; }
        }

        /// <summary>
        /// Gets or sets the local y position of the <see cref="Point">Point</see>
        /// </summary>
        public double Y
        {
            get { return _y; }
            set { _y = value; }
        }

        /// <summary>
        /// Construktor for the class <see cref = "Point" >Point</see>
        /// </summary>
        /// <param name = "pX">Local x position of the <see cref = "Point" >Point</see></param>
        /// <param name = "pY">Local y position of the <see cref = "Point" >Point</see></param>
        public Point(double pX, double pY)
        {
            X = pX;
            Y = pY;
        }

        /// <summary>
        /// Construktor for the class <see cref = "Point" >Point</see> that sets the local position of the <see cref = "Point" >Point</see> to 0/0
        /// </summary>
        public Point()
            : this(0, 0)
        {
        }

        /// <summary>
        /// Construktor for the class <see cref="Point">Point</see> that sets its values from another <see cref="Point">Point</see>
        /// </summary>
        /// <param name="pPoint">Point to load from</param>
        public Point(Point pPoint)
            : this(pPoint.X, pPoint.Y)
        {
        }

        #region Functions

        /// <summary>
        /// Gets the relative vector of the current <see cref = "Point" >Point</see>
        /// </summary>
        /// <param name = "p">Referencepoint</param>
        /// <returns>A relative <see cref = "Point" >Point</see> based on the current <see cref = "Point" >Point</see></returns>
        public Point relTo(Point p)
        {
            // Returns a new point and leaves this one unchanged, unlike makeRelTo.
            return new Point(X - p.X, Y - p.Y);
        }

        /// <summary>
        /// Makes the position of the current <see cref = "Point" >Point</see> relative to another 
        /// </summary>
        /// <param name = "p"><see cref = "Point" >Point</see> to base onto</param>
        public void makeRelTo(Point p)
        {
            // Mutates this instance. ConvexHull relies on this to shift its whole list in place.
            X -= p.X;
            Y -= p.Y;
        }

        /// <summary>
        /// Gets the moved <see cref = "Point" >Point</see>
        /// </summary>
        /// <param name = "x0">Distance the <see cref = "Point" >Point</see> should be moved on the x-axis</param>
        /// <param name = "y0">Distance the <see cref = "Point" >Point</see> should be moved on the y-axis</param>
        /// <returns>A moved <see cref = "Point" >Point</see></returns>
        public Point moved(double x0, double y0)
        {
            return new Point(X + x0, Y + y0);
        }

        /// <summary>
        /// Gets the reversed <see cref = "Point" >Point</see>
        /// </summary>
        /// <returns>A reversed version of the current <see cref = "Point" >Point</see></returns>
        public Point reversed()
        {
            return new Point(-X, -Y);
        }

        /// <summary>
        /// Determines whether the current <see cref = "Point" >Point</see> is lower than another
        /// </summary>
        /// <param name = "p"><see cref = "Point" >Point</see> to check</param>
        /// <returns>Is lower</returns>
        public bool isLower(Point p)
        {
            // Same ordering as ConvexHull.indexOfLowestPoint: lower Y first, then lower X.
            return Y < p.Y || Y == p.Y && X < p.X;
        }

        /// <summary>
        /// Gets the Manhattan-distance from point to 0/0
        /// </summary>
        /// <returns>Manhattan-distance to 0/0</returns>
        public double mdist()
        {
            // Example: (3,-4) gives 7.
            return Math.Abs(X) + Math.Abs(Y);
        }

        /// <summary>
        /// Gets the Manhattan-distance of 2 Points
        /// </summary>
        /// <param name="p">Point to check</param>
        /// <returns>Manhattan-distance</returns>
        public double mdist(Point p)
        {
            return relTo(p).mdist();
        }

        /// <summary>
        /// Determines whether the current <see cref = "Point" >Point</see> is further away from 0/0 than another
        /// </summary>
        /// <param name = "p"><see cref = "Point" >Point</see> to check</param>
        /// <returns>Is further away</returns>
        public bool isFurther(Point p)
        {
            // Compares Manhattan distance to 0/0. It is only meaningful once the points are
            // relative to a shared pivot.
            return mdist() > p.mdist();
        }

        /// <summary>
        /// Determines whether the current <see cref = "Point" >Point</see> is between 2 others
        /// </summary>
        /// <param name = "p0">First <see cref = "Point" >Point</see></param>
        /// <param name = "p1">Second <see cref = "Point" >Point</see></param>
        /// <returns>Is in-between</returns>
        public bool isBetween(Point p0, Point p1)
        {
            // By the triangle inequality, the two sides can only be equal. That happens exactly
            // when this point lies in the axis-aligned box of p0 and p1. Example: p0 (0,0), p1
            // (4,2) and (1,1) give 6 >= 6.
            return p0.mdist(p1) >= mdist(p0) + mdist(p1);
        }

        /// <summary>
        /// Gets the cross product of two <see cref="Point">Points</see>
        /// </summary>
        /// <param name="p"><see cref="Point">Point</see> to cross with</param>
        /// <returns>Cross product of the two <see cref="Point">Points</see></returns>
        public double cross(Point p)
        {
            // The z-component of the 2D cross product. Example: (1,0) crossed with (0,1) gives 1.
            // It is positive when p lies counter-clockwise of this.
            return X * p.Y - p.X * Y;
        }

        /// <summary>
        /// Determines whether the current <see cref = "Point" >Point</see> heading is less than another <see cref = "Point" >Point</see>
        /// </summary>
        /// <param name = "p"><see cref = "Point" >Point</see> to check</param>
        /// <returns>Is of less heading</returns>
        public bool isLess(Point p)
        {
            var c = cross(p);
            // True when p is counter-clockwise of this, so this has the smaller angle. For
            // collinear vectors, the farther one sorts first.
            return c > 0 || c == 0 && isFurther(p);
        }

        /// <summary>
        /// Gets the area of the triangle that p<![CDATA[&]]>t1<![CDATA[&]]>t2 spans
        /// </summary>
        /// <param name = "p0">first <see cref = "Point" >Point</see></param>
        /// <param name = "p1">second <see cref = "Point" >Point</see></param>
        /// <returns>Area of triangle</returns>
        public double area2(Point p0, Point p1)
        {
            // Twice the signed area. It is negative when this, p0 and p1 run clockwise.
            return p0.relTo(this).cross(p1.relTo(this));
        }

        /// <summary>
        /// Gets the area of the triangle that p<![CDATA[&]]> t1<![CDATA[&]]> t2 spans
        /// </summary>
        /// <param name = "g">Line containing first and second Point of the spanning triangles</param>
        /// <returns>Area of triangle</returns>
        public double area2(Line g)
        {
            return area2(g.StartPoint, g.EndPoint);
        }

        /// <summary>
        /// Determines whether the current <see cref = "Point" >Point</see> is to the right of a <see cref = "Line" >Line</see>
        /// </summary>
        /// <param name = "g"><see cref = "Line" >Line</see> to check</param>
        /// <returns>Is to the the right</returns>
        public bool isRightOf(Line g)
        {
            // Line endpoints are ordered by X, so "right" is relative to the left-to-right
            // direction of the line.
            return area2(g) < 0;
        }

        /// <summary>
        /// Determines whether the current <see cref = "Point" >Point</see> is convex to two other points
        /// </summary>
        /// <param name = "p0">first <see cref = "Point" >Point</see></param>
        /// <param name = "p1">second <see cref = "Point" >Point</see></param>
        /// <returns>Is convex</returns>
        public bool isConvex(Point p0, Point p1)
        {
            var a = area2(p0, p1);
            // Convex means a strictly clockwise turn. It also holds for a collinear point lying
            // outside the span of p0 and p1.
            return a < 0 || a == 0 && !isBetween(p0, p1);
        }

        /// <summary>
        /// Determines whether the specified <see cref="T:System.Object">Object</see> is equal to the current <see cref="T:System.Object">Object</see>.
        /// </summary>
        /// <returns>
        /// true if the specified object is equal to the current object; otherwise, false.
        /// </returns>
        /// <param name="obj">The object to compare with the current object. </param>
        ///<filterpriority>2</filterpriority>
        public override bool Equals(object obj)
        {
            //Check for null values and compare run-time types.
            if (obj == null || GetType() != obj.GetType())
                return false;

            // Coordinates are compared within 0.0001 per axis. This equality is not transitive.
            double epsilon = 0.0001;

            return Math.Abs(X - (obj as Point).X) < epsilon && Math.Abs(Y - (obj as Point).Y) < epsilon;
        }

        #endregion
    }
}
