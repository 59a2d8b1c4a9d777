// Plain geometry for the stand-in engines: small vectors and matrices, least-squares fits of a
// cubic polynomial, of a plane homography, of a line and of a circle.
using System;
using System.Collections.Generic;
using System.Linq;

namespace Tools
{
    internal static class Geometry
    {
        internal static double Dot(double[] a, double[] b) { return a.Zip(b, (x, y) => x * y).Sum(); }
        internal static double Norm(double[] a) { return Math.Sqrt(Dot(a, a)); }
        internal static double[] Scale(double[] a, double s) { return a.Select(x => x * s).ToArray(); }
        internal static double[] Add(double[] a, double[] b) { return a.Zip(b, (x, y) => x + y).ToArray(); }
        internal static double[] Subtract(double[] a, double[] b) { return a.Zip(b, (x, y) => x - y).ToArray(); }
        internal static double[] Normalize(double[] a) { return Scale(a, 1 / Norm(a)); }
        internal static double[] Cross(double[] a, double[] b) { return new[] { a[1] * b[2] - a[2] * b[1], a[2] * b[0] - a[0] * b[2], a[0] * b[1] - a[1] * b[0] }; }

        internal static double[] Multiply(double[,] m, double[] v)
        {
            return Enumerable.Range(0, 3).Select(i => m[i, 0] * v[0] + m[i, 1] * v[1] + m[i, 2] * v[2]).ToArray();
        }

        internal static double[] MultiplyTransposed(double[,] m, double[] v)
        {
            return Enumerable.Range(0, 3).Select(i => m[0, i] * v[0] + m[1, i] * v[1] + m[2, i] * v[2]).ToArray();
        }

        internal static double[,] Multiply(double[,] a, double[,] b)
        {
            var m = new double[3, 3];
            for (int i = 0; i < 3; i++)
                for (int j = 0; j < 3; j++)
                    for (int k = 0; k < 3; k++) m[i, j] += a[i, k] * b[k, j];
            return m;
        }

        /// <summary>The rotation by angles in degrees about X, then Y, then Z: Rz Ry Rx.</summary>
        internal static double[,] Rotation(double x, double y, double z)
        {
            double a = x * Math.PI / 180, b = y * Math.PI / 180, c = z * Math.PI / 180;
            var rx = new[,] { { 1, 0, 0 }, { 0, Math.Cos(a), -Math.Sin(a) }, { 0, Math.Sin(a), Math.Cos(a) } };
            var ry = new[,] { { Math.Cos(b), 0, Math.Sin(b) }, { 0, 1, 0 }, { -Math.Sin(b), 0, Math.Cos(b) } };
            var rz = new[,] { { Math.Cos(c), -Math.Sin(c), 0 }, { Math.Sin(c), Math.Cos(c), 0 }, { 0, 0, 1 } };
            return Multiply(rz, Multiply(ry, rx));
        }

        /// <summary>The least-squares solution of rows . x = values (normal equations, Gaussian elimination).</summary>
        internal static double[] LeastSquares(IList<double[]> rows, IList<double> values)
        {
            int n = rows[0].Length;
            var a = new double[n, n + 1];
            for (int r = 0; r < rows.Count; r++)
                for (int i = 0; i < n; i++)
                {
                    for (int j = 0; j < n; j++) a[i, j] += rows[r][i] * rows[r][j];
                    a[i, n] += rows[r][i] * values[r];
                }
            for (int c = 0; c < n; c++)
            {
                int pivot = Enumerable.Range(c, n - c).OrderByDescending(r => Math.Abs(a[r, c])).First();
                for (int j = 0; j <= n; j++) { double t = a[c, j]; a[c, j] = a[pivot, j]; a[pivot, j] = t; }
                for (int r = 0; r < n; r++)
                    if (r != c)
                    {
                        double f = a[r, c] / a[c, c];
                        for (int j = c; j <= n; j++) a[r, j] -= f * a[c, j];
                    }
            }
            return Enumerable.Range(0, n).Select(i => a[i, n] / a[i, i]).ToArray();
        }

        /// <summary>The terms of a cubic in (x, y), scaled so that the fit stays well conditioned.</summary>
        private static double[] CubicTerms(double x, double y, double scale)
        {
            x /= scale; y /= scale;
            return new[] { 1, x, y, x * x, x * y, y * y, x * x * x, x * x * y, x * y * y, y * y * y };
        }

        /// <summary>The cubic through the points' values; its first term keeps the scale used.</summary>
        internal static double[] FitCubic(IList<double[]> points, IEnumerable<double> values)
        {
            double scale = points.Max(p => Math.Max(Math.Abs(p[0]), Math.Abs(p[1])));
            var fit = LeastSquares(points.Select(p => CubicTerms(p[0], p[1], scale)).ToList(), values.ToList());
            return new[] { scale }.Concat(fit).ToArray();
        }

        internal static double Cubic(double[] fit, double x, double y)
        {
            return Dot(fit.Skip(1).ToArray(), CubicTerms(x, y, fit[0]));
        }

        /// <summary>The homography H (last entry 1) that takes each from point to its to point.</summary>
        internal static double[,] Homography(IList<double[]> from, IList<double[]> to)
        {
            var rows = new List<double[]>();
            var values = new List<double>();
            for (int i = 0; i < from.Count; i++)
            {
                double x = from[i][0], y = from[i][1], u = to[i][0], v = to[i][1];
                rows.Add(new[] { x, y, 1, 0, 0, 0, -u * x, -u * y }); values.Add(u);
                rows.Add(new[] { 0, 0, 0, x, y, 1, -v * x, -v * y }); values.Add(v);
            }
            var h = LeastSquares(rows, values);
            return new[,] { { h[0], h[1], h[2] }, { h[3], h[4], h[5] }, { h[6], h[7], 1 } };
        }

        /// <summary>The circle (centre x, y and radius) nearest to the points (algebraic fit).</summary>
        internal static double[] FitCircle(IList<double[]> points)
        {
            var c = LeastSquares(points.Select(p => new[] { p[0], p[1], 1 }).ToList(), points.Select(p => -(p[0] * p[0] + p[1] * p[1])).ToList());
            double x = -c[0] / 2, y = -c[1] / 2;
            return new[] { x, y, Math.Sqrt(x * x + y * y - c[2]) };
        }

        /// <summary>The line nearest to the points: a point on it (their mean) and its unit direction.</summary>
        internal static double[][] FitLine(IList<double[]> points)
        {
            double mx = points.Average(p => p[0]), my = points.Average(p => p[1]);
            double sxx = points.Sum(p => (p[0] - mx) * (p[0] - mx)), syy = points.Sum(p => (p[1] - my) * (p[1] - my));
            double sxy = points.Sum(p => (p[0] - mx) * (p[1] - my));
            double angle = Math.Atan2(2 * sxy, sxx - syy) / 2;
            return new[] { new[] { mx, my }, new[] { Math.Cos(angle), Math.Sin(angle) } };
        }
    }
}
