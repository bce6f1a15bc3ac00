using System.Collections.Generic;

namespace Galnelio.Geometrie.Data
{
    /// <summary>
    /// A class to store a <see cref="Triangle">Triangle</see>
    /// </summary>
    public class Triangle
    {
        /// <summary>
        /// The constructor reorders the corners: PointA is the lowest (leftmost on ties), then the
        /// rest follow in the same order.
        /// </summary>
        private Point _pointa;
        private Point _pointb;
        private Point _pointc;

        #region Properties

        /// <summary>
        /// Gets or sets the first <see cref="Point">Point</see> of the <see cref="Triangle">Triangle</see>
        /// </summary>
        public Point PointA
        {
            get { return _pointa; }
            set { _pointa = value; }
        }

        /// <summary>
        /// Gets or sets the second <see cref="Point">Point</see> of the <see cref="Triangle">Triangle</see>
        /// </summary>
        public Point PointB
        {
            get { return _pointb; }
            set { _pointb = value; }
        }

        /// <summary>
        /// Gets or sets the third <see cref="Point">Point</see> of the <see cref="Triangle">Triangle</see>
        /// </summary>
        public Point PointC
        {
            get { return _pointc; }
            set { _pointc = value; }
        }

        #endregion

        #region Constructors

        /// <summary>
        /// Basic constructor for class <see cref="Triangle">Triangle</see>
        /// </summary>
        /// <param name="pPointA">first point of the <see cref="Triangle">Triangle</see></param>
        /// <param name="pPointB">second point of the <see cref="Triangle">Triangle</see></param>
        /// <param name="pPointC">third point of the <see cref="Triangle">Triangle</see></param>
        public Triangle(Point pPointA, Point pPointB, Point pPointC)
        {
            PointA = pPointA;
            PointB = pPointB;
            PointC = pPointC;

            var points = new List<Point>();
            points.Add(PointA);
            points.Add(PointB);
            points.Add(PointC);
            // The return value is unused. The reordering happens through properties set inside the
            // top-level call.
            sortPoints(points);
        }

        /// <summary>
        /// Basic constructor for class <see cref="Triangle">Triangle</see>
        /// </summary>
        /// <param name="pXA">x position of the first point of the <see cref="Triangle">Triangle</see></param>
        /// <param name="pYA">y position of the first point of the <see cref="Triangle">Triangle</see></param>
        /// <param name="pXB">x position of the second point of the <see cref="Triangle">Triangle</see></param>
        /// <param name="pYB">y position of the second point of the <see cref="Triangle">Triangle</see></param>
        /// <param name="pXC">x position of the third point of the <see cref="Triangle">Triangle</see></param>
        /// <param name="pYC">y position of the third point of the <see cref="Triangle">Triangle</see></param>
        public Triangle(double pXA, double pYA, double pXB, double pYB, double pXC, double pYC)
            : this(new Point(pXA, pYA), new Point(pXB, pYB), new Point(pXC, pYC))
        {
        }

        /// <summary>
        /// Construktor for the class <see cref = "Triangle" >Triangle</see> that loads default values for the points
        /// </summary>
        public Triangle()
            : this(new Point(), new Point(), new Point())
        {
        }

        #endregion

        #region functions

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
            // The comparison is order-sensitive and relies on the constructor's sort to line up
            // equal triangles. Points match within 0.0001.
            return Equals(PointA, (obj as Triangle).PointA) && Equals(PointB, (obj as Triangle).PointB) &&
                   Equals(PointC, (obj as Triangle).PointC);
        }

        /// <summary>
        /// Sorts the <see cref="Point">Points</see> from the lowest to the highest one (lowest x first on the same level)
        /// </summary>
        /// <param name="points">unordered <see cref="Point">Points</see> array</param>
        /// <returns>ordered <see cref="Point">Points</see> array</returns>
        private List<Point> sortPoints(List<Point> points)
        {
            var minY = double.MaxValue;
            var pointsLeft = new List<Point>();
            pointsLeft.AddRange(points);
            // Set when a later point ties the current minimum Y, and cleared whenever a lower Y is
            // found.
            var isSameLevelMultipleTimes = false;

            foreach (var pointLeft in pointsLeft)
            {
                if (pointLeft.Y < minY)
                {
                    minY = pointLeft.Y;
                    isSameLevelMultipleTimes = false;
                }
                else if (pointLeft.Y == minY)
                {
                    isSameLevelMultipleTimes = true;
                }
            }

            var pointsSorted = new List<Point>();

            if (!isSameLevelMultipleTimes)
            {
                var point = new Point();
                foreach (var pointLeft in pointsLeft)
                {
                    if (pointLeft.Y == minY)
                    {
                        pointsSorted.Add(pointLeft);
                        point = pointLeft;
                        break;
                    }
                }
                // List.Remove matches by Point.Equals, so it removes the first entry within 0.0001
                // of the chosen point.
                pointsLeft.Remove(point);
            }
            else
            {
                // On a tie, the smallest X among the lowest points wins.
                var minX = double.MaxValue;
                foreach (var pointLeft in pointsLeft)
                {
                    if (pointLeft.X < minX && pointLeft.Y == minY)
                    {
                        minX = pointLeft.X;
                    }
                }
                var point = new Point();
                foreach (var pointLeft in pointsLeft)
                {
                    if (pointLeft.X == minX && pointLeft.Y == minY)
                    {
                        pointsSorted.Add(pointLeft);
                        point = pointLeft;
                        break;
                    }
                }
                pointsLeft.Remove(point);
            }

            // Recurses on the remaining points, one level per point.
            if (pointsLeft.Count > 0)
            {
                pointsSorted.AddRange(sortPoints(pointsLeft));

                // Only the full three-point result reaches here, so nested calls never overwrite
                // the corners. Example: (2,0),(0,1),(1,0) become A=(1,0), B=(2,0), C=(0,1).
                if (pointsSorted.Count == 3)
                {
                    PointA = pointsSorted[0];
                    PointB = pointsSorted[1];
                    PointC = pointsSorted[2];
                }
            }
            return pointsSorted;
        }

        /// <summary>
        /// Gets all the <see cref="Line">Lines</see> of the current <see cref="Triangle">Triangle</see>
        /// </summary>
        /// <returns><see cref="Line">Line</see> List of the <see cref="Triangle">Triangle</see></returns>
        public List<Line> getLines()
        {
            List<Line> lines = new List<Line>();

            lines.Add(new Line(PointA, PointB));
            lines.Add(new Line(PointB, PointC));
            lines.Add(new Line(PointC, PointA));

            return lines;
        }

        /// <summary>
        /// Determines whether the current <see cref="Triangle">Triangle</see> intersects with another
        /// </summary>
        /// <param name="tri"><see cref="Triangle">Triangle</see> to check</param>
        /// <returns>Is there an intersection?</returns>
        public bool intersects(Triangle tri)
        {
            foreach (var lineOne in getLines())
            {
                foreach (var lineTwo in tri.getLines())
                {
                    // Only edge crossings count, so a triangle lying wholly inside the other
                    // without crossing gives false.
                    if (lineOne.intersects(lineTwo)) return true;
                }
            }
            return false;
        }

        /// <summary>
        /// Gets the area of the current <see cref="Triangle">Triangle</see>
        /// </summary>
        /// <returns>Area of the <see cref="Triangle">Triangle</see></returns>
        public double getArea()
        {
            // Heron's formula. Example: sides 3, 4 and 5 give s = 6 and sqrt(6*3*2*1) = 6. For
            // collinear points, rounding can make the product slightly negative, and Math.Sqrt
            // then returns NaN.
            var area = getSemiPerimeter();
            foreach (var line in getLines())
                area *= (getSemiPerimeter() - line.getLength());
            return System.Math.Sqrt(area);
        }

        /// <summary>
        /// Gets the semiperimeter of the current <see cref="Triangle">Triangle</see>
        /// </summary>
        /// <returns>Semiperimeter of the <see cref="Triangle">Triangle</see></returns>
        public double getSemiPerimeter()
        {
            double semiPerimeter = 0;
            foreach (var line in getLines())
                semiPerimeter += line.getLength();
            return semiPerimeter / 2D;
        }
        #endregion
    }
}
