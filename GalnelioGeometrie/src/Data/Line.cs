using System;

namespace Galnelio.Geometrie.Data
{
    /// <summary>
    /// Class that stores a line
    /// </summary>
    public class Line
    {
        private Point _start;
        private Point _end;

        #region Construktors

        /// <summary>
        /// Construktor for the class <see cref = "Line" >Line</see>
        /// </summary>
        /// <param name = "pStart">Start point</param>
        /// <param name = "pEnd">End point</param>
        public Line(Point pStart, Point pEnd)
        {
            StartPoint = pStart;
            EndPoint = pEnd;
            // After this, StartPoint.X <= EndPoint.X always holds, so a line given in either
            // direction gets the same endpoints.
            sortPoints();
        }

        /// <summary>
        /// Construktor for the class <see cref = "Line" >Line</see>
        /// </summary>
        /// <param name = "pStartX">Local x position of the start point</param>
        /// <param name = "pStartY">Local y position of the start point</param>
        /// <param name = "pEndX">Local x position of the end point</param>
        /// <param name = "pEndY">Local y position of the end point</param>
        public Line(double pStartX, double pStartY, double pEndX, double pEndY)
            : this(new Point(pStartX, pStartY), new Point(pEndX, pEndY))
        {
        }

        /// <summary>
        /// Construktor for the class <see cref = "Line" >Line</see> that loads the default values for the start and end point
        /// </summary>
        public Line()
            : this(new Point(), new Point())
        {
        }

        /// <summary>
        /// Construktor for the class <see cref="Line">Line</see> that loads the start and end point values vrom another <see cref="Line">Line</see>
        /// </summary>
        /// <param name="pLine">Line to load from</param>
        public Line(Line pLine)
            : this(pLine.StartPoint, pLine.EndPoint)
        {
        }

        #endregion

        #region Properties

        /// <summary>
        /// Gets or sets the start Point of the <see cref = "Line" >Line</see>
        /// </summary>
        public Point StartPoint
        {
            get { return _start; }
            set { _start = value; }
        }

        /// <summary>
        /// Gets or sets the end Point of the <see cref = "Line" >Line</see>
        /// </summary>
        public Point EndPoint
        {
            get { return _end; }
            set { _end = value; }
        }

        #endregion

        #region Functions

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
            if (obj == null || GetType() != obj.GetType())
                return false;
            // Delegates to Point.Equals, so endpoints match within 0.0001. Because of the X
            // ordering, reversed lines compare equal.
            return Equals(StartPoint, (obj as Line).StartPoint) && Equals(EndPoint, (obj as Line).EndPoint);
        }

        /// <summary>
        /// Sorts the Points in the right order
        /// </summary>
        private void sortPoints()
        {
            // Endpoints are swapped as fresh copies. Without a swap, the caller's Point instances
            // stay shared with this line. Equal X values never swap, so vertical lines keep the
            // caller's order.
            if (StartPoint.X > EndPoint.X)
            {
                var tmp = new Point(StartPoint);
                StartPoint = new Point(EndPoint);
                EndPoint = new Point(tmp);
            }
        }

        /// <summary>
        /// Determines whether the current <see cref = "Line" >Line</see> intersects with another
        /// </summary>
        /// <param name = "pLine"><see cref = "Line" >Line</see> to check</param>
        /// <returns>Is there an intersection</returns>
        public bool intersects(Line pLine)
        {
            // These six values describe each line as a*x + b*y + c = 0. The values for one line
            // are a = y1-y0, b = x0-x1 and c = x1*y0 - x0*y1.
            var a1 = EndPoint.Y - StartPoint.Y;
            var b1 = StartPoint.X - EndPoint.X;
            var c1 = EndPoint.X*StartPoint.Y - StartPoint.X*EndPoint.Y;
            var a2 = pLine.EndPoint.Y - pLine.StartPoint.Y;
            var b2 = pLine.StartPoint.X - pLine.EndPoint.X;
            var c2 = pLine.EndPoint.X*pLine.StartPoint.Y - pLine.StartPoint.X*pLine.EndPoint.Y;

            // find the denominator 
            var denominator = a1*b2 - a2*b1;

            // if denom is zero, then lines are parallel and dont intersect
            if (denominator == 0)
            {
                return false;
            }

            var intersectPoint = new Point();

            // calculate intersection point x position) 
            intersectPoint.X = (b1*c2 - b2*c1)/denominator;

            // calculate intersection point y position)
            intersectPoint.Y = (a2*c1 - a1*c2)/denominator;

            // The crossing must lie inside both segments; touching at an end point does not count.
            if (liesWithin(intersectPoint) && pLine.liesWithin(intersectPoint))
                return true;

            return false;
        }

        /// <summary>
        /// Determines whether a <see cref="Point">Point</see> of the line through the current <see cref = "Line" >Line</see> lies between its end points
        /// </summary>
        private bool liesWithin(Point p)
        {
            const double tol = 0.0001;
            if (EndPoint.X - StartPoint.X > tol)
                return p.X > StartPoint.X + tol && p.X < EndPoint.X - tol;
            return p.Y > Math.Min(StartPoint.Y, EndPoint.Y) + tol && p.Y < Math.Max(StartPoint.Y, EndPoint.Y) - tol;
        }

        /// <summary>
        /// Gets the bounding box of the current <see cref = "Line" >Line</see>
        /// </summary>
        /// <returns>The bounding box of the current <see cref = "Line" >Line</see></returns>
        public Rectangle getBoundingBox()
        {
            double minX = StartPoint.X, minY = StartPoint.Y;
            double maxX = StartPoint.X, maxY = StartPoint.Y;

            if (EndPoint.X < minX) minX = EndPoint.X;
            if (EndPoint.X > maxX) maxX = EndPoint.X;
            if (EndPoint.Y < minY) minY = EndPoint.Y;
            if (EndPoint.Y > maxY) maxY = EndPoint.Y;

            // Corner order does not matter, because Rectangle.containsPoint uses only the min and
            // max of its corners.
            return new Rectangle(new Point(minX, minY), new Point(minX, maxY), new Point(maxX, minY),
                                 new Point(maxX, maxY));
        }

        /// <summary>
        /// Determines whether a <see cref="Point">Point</see> is in the bounding box of the current <see cref = "Line" >Line</see>
        /// </summary>
        /// <param name="point"><see cref="Point">Point</see> to check</param>
        /// <returns>Is in the bounding box</returns>
        public bool inBoundingBox(Point point)
        {
            return getBoundingBox().containsPoint(point);
        }

        /// <summary>
        /// Gets the Middle Point on the current <see cref = "Line" >Line</see>
        /// </summary>
        /// <returns>Middle <see cref = "Point" >Point</see> of the <see cref = "Line" >Line</see></returns>
        public Point getMidpoint()
        {
            // Example: (0,0) to (4,2) gives (2,1).
            return new Point((StartPoint.X + EndPoint.X)/2, (StartPoint.Y + EndPoint.Y)/2);
        }

        /// <summary>
        /// Gets the slope of the current <see cref = "Line" >Line</see>
        /// </summary>
        /// <returns>Gradient of the <see cref = "Line" >Line</see></returns>
        public double getSlope()
        {
            var x0 = StartPoint.X; //x0
            var x1 = EndPoint.X; //x1
            var y0 = StartPoint.Y; //y0
            var y1 = EndPoint.Y; //y1

            // A vertical line gives positive infinity, whichever way it points.
            if (x0 - x1 == 0) return double.PositiveInfinity;

            // Example: (0,0) to (2,4) gives 4/2 = 2.
            return (y0 - y1)/(x0 - x1);
        }

        /// <summary>
        /// Gets the Y-Intercept of the current <see cref = "Line" >Line</see>
        /// </summary>
        /// <returns>Y-Intercept of the <see cref = "Line" >Line</see></returns>
        public double getYIntercept()
        {
            var x0 = StartPoint.X; //x0
            var x1 = EndPoint.X; //x1
            var y0 = StartPoint.Y; //y0
            var y1 = EndPoint.Y; //y1

            // A vertical line has no y-intercept, so 0 is returned.
            if (x1 - x0 == 0) return 0;

            // Example: (0,1) to (2,5) gives (2*1 - 0*5)/2 = 1.
            return (x1*y0 - x0*y1)/(x1 - x0);
        }

        /// <summary>
        /// Works with the bounds in either order. The tolerance widens both ends of the range.
        /// </summary>
        private bool is_between(double val, double bound1, double bound2, double tolerance)
        {
            return ((val >= (bound1 - tolerance) && val <= (bound2 + tolerance)) ||
                    (val >= (bound2 - tolerance) && (val <= bound1 + tolerance)));
        }

        /// <summary>
        /// Determines whether a <see cref = "Point" >Point</see> lies perfectly on the current <see cref = "Line" >Line</see>
        /// </summary>
        /// <param name = "p"><see cref = "Point" >Point</see> to check</param>
        /// <returns>Is on the <see cref = "Line" >Line</see></returns>
        public bool containsPoint(Point p)
        {
            const double tol = 0.0001;

            if (is_between(p.X, StartPoint.X, EndPoint.X, tol) && is_between(p.Y, StartPoint.Y, EndPoint.Y, tol))
            {
                // Start X never exceeds end X, so this catches near-vertical lines. The box test
                // has already passed, and the infinite slope is never used.
                if (EndPoint.X - StartPoint.X <= tol) return true;
                var m = getSlope();
                //y = mx + c
                //intercept c = y - mx
                var c = -(m*StartPoint.X) + StartPoint.Y;
                var y = m*p.X + c;
                return Math.Abs(p.Y - y) <= tol;
            }
            return false;
        }

        /// <summary>
        /// Gets the length of the current <see cref = "Line" >Line</see>
        /// </summary>
        /// <returns>Length of the <see cref = "Line" >Line</see></returns>
        public double getLength()
        {
            var A = StartPoint.X - EndPoint.X;
            var B = StartPoint.Y - EndPoint.Y;
            // Euclidean length. Example: legs of 3 and 4 give 5.
            return Math.Sqrt(Math.Pow(A, 2) + Math.Pow(B, 2));
        }

        #endregion
    }
}
