using System;
using System.Collections.Generic;
using System.Drawing;

namespace Galnelio.Geometrie.Data
{
    /// <summary>
    /// A class to store a <see cref="Rectangle">Rectangle</see>
    /// </summary>
    public class Rectangle
    {

        /// <summary>
        /// Four corners with no required order. containsPoint uses only their extremes, so the test
        /// is always axis-aligned.
        /// </summary>
        private Point _pointa;
        private Point _pointb;
        private Point _pointc;
        private Point _pointd;

        #region Properties
        /// <summary>
        /// Gets or sets the first <see cref="Point">Point</see> of the <see cref="Rectangle">Rectangle</see>
        /// </summary>
        public Point PointA
        {
            get { return _pointa; }
            set { _pointa = value; }
        }
        /// <summary>
        /// Gets or sets the second <see cref="Point">Point</see> of the <see cref="Rectangle">Rectangle</see>
        /// </summary>
        public Point PointB
        {
            get { return _pointb; }
            set { _pointb = value; }
        }
        /// <summary>
        /// Gets or sets the third <see cref="Point">Point</see> of the <see cref="Rectangle">Rectangle</see>
        /// </summary>
        public Point PointC
        {
            get { return _pointc; }
            set { _pointc = value; }
        }
        /// <summary>
        /// Gets or sets the forth <see cref="Point">Point</see> of the <see cref="Rectangle">Rectangle</see>
        /// </summary>
        public Point PointD
        {
            get { return _pointd; }
            set { _pointd = value; }
        }
        #endregion

        #region Constructors
        /// <summary>
        /// Basic construktor of the <see cref="Rectangle">Rectangle</see> class
        /// </summary>
        /// <param name="pPointA">first corner <see cref="Point">Point</see> of the <see cref="Rectangle">Rectangle</see></param>
        /// <param name="pPointB">second corner <see cref="Point">Point</see> of the <see cref="Rectangle">Rectangle</see></param>
        /// <param name="pPointC">third corner <see cref="Point">Point</see> of the <see cref="Rectangle">Rectangle</see></param>
        /// <param name="pPointD">forth corner <see cref="Point">Point</see> of the <see cref="Rectangle">Rectangle</see></param>
        public Rectangle(Point pPointA, Point pPointB, Point pPointC, Point pPointD)
        {
            PointA = pPointA;
            PointB = pPointB;
            PointC = pPointC;
            PointD = pPointD;
        }

        /// <summary>
        /// Basic construktor of the <see cref="Rectangle">Rectangle</see> class
        /// All the corner points will be at 0/0
        /// </summary>
        public Rectangle()
            : this(new Point(), new Point(), new Point(), new Point())
        {
        }

        /// <summary>
        /// Basic construktor of the <see cref="Rectangle">Rectangle</see> class
        /// </summary>
        /// <param name="pXA">x position of the first corner <see cref="Point">Point</see> of the <see cref="Rectangle">Rectangle</see></param>
        /// <param name="pYA">y position of the first corner <see cref="Point">Point</see> of the <see cref="Rectangle">Rectangle</see></param>
        /// <param name="pXB">x position of the second corner <see cref="Point">Point</see> of the <see cref="Rectangle">Rectangle</see></param>
        /// <param name="pYB">y position of the second corner <see cref="Point">Point</see> of the <see cref="Rectangle">Rectangle</see></param>
        /// <param name="pXC">x position of the third corner <see cref="Point">Point</see> of the <see cref="Rectangle">Rectangle</see></param>
        /// <param name="pYC">y position of the third corner <see cref="Point">Point</see> of the <see cref="Rectangle">Rectangle</see></param>
        /// <param name="pXD">x position of the forth corner <see cref="Point">Point</see> of the <see cref="Rectangle">Rectangle</see></param>
        /// <param name="pYD">y position of the forth corner <see cref="Point">Point</see> of the <see cref="Rectangle">Rectangle</see></param>
        public Rectangle(double pXA, double pYA, double pXB, double pYB, double pXC, double pYC, double pXD, double pYD)
            : this(new Point(pXA, pYA), new Point(pXB, pYB), new Point(pXC, pYC), new Point(pXD, pYD))
        {
        }
        #endregion

        #region functions

        /// <summary>
        /// Determines whether the current <see cref="Rectangle">Rectangle</see> contains the given <see cref="Point">Point</see>
        /// </summary>
        /// <param name="point"><see cref="Point">Point</see> to check</param>
        /// <returns>Is <see cref="Point">Point</see> contained in the <see cref="Rectangle">Rectangle</see></returns>
        public bool containsPoint(Point point)
        {
            double x1, x2, y1, y2;
            // Starting at the opposite extremes lets the first corner set both bounds.
            x1 = y1 = double.MaxValue;
            x2 = y2 = double.MinValue;
            List<Point> points = new List<Point>();
            points.Add(PointA);
            points.Add(PointB);
            points.Add(PointC);
            points.Add(PointD);
            foreach (Point point1 in points)
            {
                if (point1.X < x1) x1 = point1.X;
                if (point1.Y < y1) y1 = point1.Y;
                if (point1.X > x2) x2 = point1.X;
                if (point1.Y > y2) y2 = point1.Y;
            }
            // Bounds are narrowed to float, so coordinates lose precision beyond about seven
            // significant digits.
            RectangleF rect = new RectangleF((float)x1, (float)y1, (float)x2 - (float)x1, (float)y2 - (float)y1);
            // RectangleF.Contains includes the left and top edges but excludes the right and
            // bottom ones. A zero width or height contains nothing. Example: for (0,0)-(2,2),
            // (0,0) is inside and (2,1) is not.
            return rect.Contains((float)point.X, (float)point.Y);
        }
        #endregion
    }
}
