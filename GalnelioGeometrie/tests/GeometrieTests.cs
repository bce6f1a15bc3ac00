/*
 * Tests the geometry helpers. ConvexHull.computeHull reorders a point list so the hull points come
 * first and returns their count. Triangulate.doTriangulation splits a polygon outline into
 * triangles, and Line, Polygon, Rectangle and Triangle answer containment, intersection, length
 * and area. The triangulation tests sum the triangle areas and compare the sum with the outline's
 * shoelace area, so a gap or an overlap changes the sum. The asserts rely on Point and Triangle
 * comparing by their coordinates.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using Galnelio.Geometrie;
using Galnelio.Geometrie.Data;
using Xunit;

namespace Galnelio.Geometrie.Tests
{
    public class ConvexHullTests
    {
        [Fact]
        public void ComputeHull_PutsHullPointsFirstCounterClockwise()
        {
            var points = new List<Point>
            {
                new Point(1, 1), new Point(0, 0), new Point(2, 0), new Point(1, 0.5),
                new Point(2, 2), new Point(0, 2), new Point(1, 3)
            };

            // computeHull rearranges the list passed by ref. Here the five outline corners come
            // first, from (0,0) counter-clockwise, and the inner points (1,0.5) and (1,1) follow
            // in an order the test does not fix, hence the OrderBy.
            int hull = new ConvexHull().computeHull(ref points);

            Assert.Equal(5, hull);
            var expected = new[] { new Point(0, 0), new Point(2, 0), new Point(2, 2), new Point(1, 3), new Point(0, 2) };
            Assert.Equal(expected, points.Take(hull));
            Assert.Equal(new[] { new Point(1, 0.5), new Point(1, 1) }, points.Skip(hull).OrderBy(p => p.Y));
        }

        [Fact]
        public void ComputeHull_FewerThanThreePointsAreAllHullPoints()
        {
            var points = new List<Point> { new Point(3, 1), new Point(0, 0) };

            // With fewer than three points, every point counts as hull and the given order stays
            // as it is.
            Assert.Equal(2, new ConvexHull().computeHull(ref points));
            Assert.Equal(new[] { new Point(3, 1), new Point(0, 0) }, points);
        }
    }

    public class TriangulateTests
    {
        private static double Area(IEnumerable<Triangle> p_Triangles)
        {
            return p_Triangles.Sum(t => t.getArea());
        }

        [Fact]
        public void DoTriangulation_ConvexPentagonIsCoveredWithoutOverlap()
        {
            var pentagon = new List<Point>
            {
                new Point(0, 0), new Point(4, 0), new Point(5, 3), new Point(2, 5), new Point(-1, 3)
            };

            // A convex polygon with n corners gives n − 2 triangles, here 5 − 2 = 3. The shoelace
            // sum 0 + 12 + 19 + 11 + 0 = 42, halved, is the area 21 that the triangles must add up
            // to.
            List<Triangle> triangles = Triangulate.doTriangulation(pentagon);

            Assert.Equal(3, triangles.Count);
            Assert.Equal(21, Area(triangles), 6);
            Assert.Equal(new Triangle(0, 0, 4, 0, 5, 3), triangles[0]);
        }

        [Fact]
        public void DoTriangulation_HexagonWithAxisParallelDiagonalsDoesNotOverlap()
        {
            var hexagon = new List<Point>
            {
                new Point(0, 0), new Point(2, 0), new Point(3, 1), new Point(2, 2), new Point(0, 2), new Point(-1, 1)
            };

            // The diagonals (0,0)-(0,2), (2,0)-(2,2) and (-1,1)-(3,1) are vertical or horizontal.
            // The shoelace sum 0 + 2 + 4 + 4 + 2 + 0 = 12 gives the area 6 that the four triangles
            // must match.
            List<Triangle> triangles = Triangulate.doTriangulation(hexagon);

            Assert.Equal(4, triangles.Count);
            Assert.Equal(6, Area(triangles), 6);
        }

        [Fact]
        public void DoTriangulation_ConcavePolygonKeepsNoTriangleOverTheNotch()
        {
            // The left side holds a notch that reaches in to (3,2). The diagonal (0,0)-(10,10)
            // runs through the notch, though its midpoint lies inside.
            var notched = new List<Point>
            {
                new Point(0, 0), new Point(10, 0), new Point(10, 10), new Point(0, 10),
                new Point(-2, 4), new Point(3, 2), new Point(-2, 1)
            };

            // The shoelace sum 0 + 100 + 100 + 20 − 16 + 7 + 0 = 211 gives 105.5. The triangle
            // (0,0),(10,0),(10,10) contains the notch point (3,2), so keeping it would add area
            // outside the outline.
            List<Triangle> triangles = Triangulate.doTriangulation(notched);

            Assert.DoesNotContain(new Triangle(0, 0, 10, 0, 10, 10), triangles);
            Assert.Equal(105.5, Area(triangles), 6);
        }

        [Fact]
        public void DoTriangulation_ThreePointsAreOneTriangle_FewerThrow()
        {
            Assert.Single(Triangulate.doTriangulation(new List<Point> { new Point(0, 0), new Point(1, 0), new Point(0, 1) }));
            Assert.Throws<ArgumentOutOfRangeException>(() =>
                Triangulate.doTriangulation(new List<Point> { new Point(0, 0), new Point(1, 1) }));
        }
    }

    public class DataTests
    {
        [Fact]
        public void Line_IntersectsOnlyWhereBothSegmentsCross()
        {
            var diagonal = new Line(0, 0, 4, 4);

            Assert.True(diagonal.intersects(new Line(0, 4, 4, 0)));
            Assert.True(new Line(0, 1, 4, 1).intersects(new Line(2, 0, 2, 3)));
            // (4,4)-(6,0) only touches the diagonal at its end, so a shared endpoint does not
            // count. (5,0)-(9,4) runs parallel to it. The line through (3,0)-(8,1) meets y = x at
            // (-0.75,-0.75), which lies outside both segments.
            Assert.False(diagonal.intersects(new Line(4, 4, 6, 0)));
            Assert.False(diagonal.intersects(new Line(5, 0, 9, 4)));
            Assert.False(diagonal.intersects(new Line(3, 0, 8, 1)));
        }

        [Fact]
        public void Line_OrdersEndpointsAndHoldsPointsOnIt()
        {
            // The endpoints are ordered, so (0,0) becomes StartPoint. (1,0.5) lies on y = x/2 and
            // (1,1) does not. The vertical line covers the case without a slope, and the length is
            // sqrt(4² + 2²) = sqrt(20).
            var line = new Line(4, 2, 0, 0);

            Assert.Equal(new Point(0, 0), line.StartPoint);
            Assert.Equal(new Point(2, 1), line.getMidpoint());
            Assert.True(line.containsPoint(new Point(1, 0.5)));
            Assert.False(line.containsPoint(new Point(1, 1)));
            Assert.True(new Line(1, 0, 1, 5).containsPoint(new Point(1, 3)));
            Assert.Equal(Math.Sqrt(20), line.getLength(), 9);
        }

        [Fact]
        public void Polygon_ContainsInsideAndOutlinePoints_NotOutside()
        {
            // An L-shaped outline, closed by repeating its first point, as Triangulate builds it.
            var points = new List<Point>
            {
                new Point(0, 0), new Point(4, 0), new Point(4, 2), new Point(2, 2), new Point(2, 4), new Point(0, 4)
            };
            points.Add(points[0]);
            var polygon = new Polygon(points);

            // (2,3) and (3,2) lie on the inner edges of the L and are expected inside, while (3,3)
            // lies in the cut-out corner.
            Assert.True(polygon.containsPoint(new Point(1, 3)));
            Assert.True(polygon.containsPoint(new Point(3, 1)));
            Assert.False(polygon.containsPoint(new Point(3, 3)));
            Assert.False(polygon.containsPoint(new Point(-1, 1)));
            Assert.True(polygon.containsPoint(new Point(2, 3)));
            Assert.True(polygon.containsPoint(new Point(3, 2)));
        }

        [Fact]
        public void Rectangle_ContainsLeftAndBottomEdgeOnly()
        {
            // The corners run from (0,0) counter-clockwise. The expected results make x range over
            // [0, 2), so a point on the right edge x = 2 is outside.
            var rectangle = new Rectangle(0, 0, 2, 0, 2, 2, 0, 2);

            Assert.True(rectangle.containsPoint(new Point(1, 1)));
            Assert.True(rectangle.containsPoint(new Point(0, 0)));
            Assert.False(rectangle.containsPoint(new Point(2, 1)));
            Assert.False(rectangle.containsPoint(new Point(3, 1)));
        }

        [Fact]
        public void Triangle_SortsCornersAndComputesArea()
        {
            // The corners given as (3,4),(0,0),(3,0) come back with (0,0) first, and the area is 3
            // · 4 / 2 = 6. The second triangle's edge from (2,-1) to (2,2) crosses the base of the
            // first, while the third lies right of x = 3.
            var triangle = new Triangle(3, 4, 0, 0, 3, 0);

            Assert.Equal(new Point(0, 0), triangle.PointA);
            Assert.Equal(new Point(3, 0), triangle.PointB);
            Assert.Equal(6, triangle.getArea(), 9);
            Assert.True(triangle.intersects(new Triangle(2, -1, 4, -1, 2, 2)));
            Assert.False(triangle.intersects(new Triangle(5, 0, 6, 0, 5, 1)));
        }
    }
}
