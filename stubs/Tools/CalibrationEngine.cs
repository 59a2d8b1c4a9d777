// Stand-in for the engine behind the calibration control: finds the dots of a calibration grid in an
// image and fits a model that converts pixels to world units and back: a cubic polynomial each way
// (a lens that distorts) or a perspective camera (the homography of the grid plane, from which the
// focal length and the camera's pose follow). It corrects images and keeps the coordinate systems
// (absolute = the grid's plane, relative, camera). Only the members the programs call are here.
using System;
using System.Collections.Generic;
using System.Linq;
using System.Runtime.InteropServices;
using AxMatrox.ActiveMIL;
using Matrox.ActiveMIL.Calibration;

namespace Tools
{
    [Guid("A1592493-137D-11D3-AEC0-006008AB3788")]
    public class CalibrationEngine
    {
        public CalCalibrationModeConstants CalibrationMode { get; set; } = CalCalibrationModeConstants.calPolynomial;

        public CalibrationGridEngine Grid { get; } = new CalibrationGridEngine();

        /// <summary>The unit of the results that tools measure in an image linked to this calibration.</summary>
        public CalOutputUnitConstants OutputUnits { get; set; } = CalOutputUnitConstants.M_CALIBRATION_UNITS_WORLD;

        public CoordinateSystemEngine CoordinateSystem { get; } = new CoordinateSystemEngine();

        internal bool IsCalibrated { get; private set; }

        private double[] toWorldX, toWorldY, toPixelX, toPixelY;
        private double focal, centerX, centerY;

        /// <summary>The calibration linked to an image, when it is calibrated.</summary>
        internal static CalibrationEngine Of(object image)
        {
            var engine = ActiveXContainer.Engine((image as AxMImage)?.Calibration) as CalibrationEngine;
            return engine != null && engine.IsCalibrated ? engine : null;
        }

        /// <summary>
        /// Finds the grid's dots and gives each its world position (column x ColumnSpacing, row x
        /// RowSpacing, from the top-left dot; InvertYAxis makes Y grow upwards), then fits the model.
        /// </summary>
        public void CalibrateGrid(object SourceImage, bool InvertYAxis = false)
        {
            var dots = GridDots(ImageProcessingEngine.Image(SourceImage));
            if (dots.Count < 10) throw new COMException("Calibration grid not found");
            int i0 = dots.Min(d => d.Column), j0 = dots.Min(d => d.Row);
            var pixels = dots.Select(d => new[] { d.X, d.Y }).ToList();
            var world = dots.Select(d => new[] { (d.Column - i0) * Grid.ColumnSpacing, (d.Row - j0) * Grid.RowSpacing * (InvertYAxis ? -1 : 1) }).ToList();
            if (CalibrationMode == CalCalibrationModeConstants.calPerspective)
            {
                var image = ImageProcessingEngine.Image(SourceImage);
                centerX = (image.SizeX - 1) / 2.0;
                centerY = (image.SizeY - 1) / 2.0;
                FitCamera(Geometry.Homography(world, pixels));
            }
            else FitPolynomial(pixels, world);
            IsCalibrated = true;
        }

        /// <summary>The pixel and world positions CalibratePoints fits.</summary>
        public CalibrationPointList CalibrationPoints { get; } = new CalibrationPointList();

        /// <summary>Fits the polynomial model to the calibration points (at least 16, four distinct values each way).</summary>
        public void CalibratePoints()
        {
            FitPolynomial(CalibrationPoints.Pixels, CalibrationPoints.World);
            IsCalibrated = true;
        }

        private void FitPolynomial(List<double[]> pixels, List<double[]> world)
        {
            toWorldX = Geometry.FitCubic(pixels, world.Select(w => w[0]));
            toWorldY = Geometry.FitCubic(pixels, world.Select(w => w[1]));
            toPixelX = Geometry.FitCubic(world, pixels.Select(p => p[0]));
            toPixelY = Geometry.FitCubic(world, pixels.Select(p => p[1]));
        }

        /// <summary>
        /// The camera from the plane's homography H (world to pixels), its principal point at the
        /// image's centre and square pixels: the focal length f makes K^-1 H's first two columns
        /// orthogonal and of equal length; they are then the plane's axes seen from the camera, and
        /// the third column its origin.
        /// </summary>
        private void FitCamera(double[,] h)
        {
            Func<int, double[]> column = c => new[] { h[0, c] - centerX * h[2, c], h[1, c] - centerY * h[2, c], h[2, c] };
            double[] a = column(0), b = column(1), o = column(2);
            double p1 = a[0] * b[0] + a[1] * b[1], q1 = a[2] * b[2];
            double p2 = a[0] * a[0] + a[1] * a[1] - b[0] * b[0] - b[1] * b[1], q2 = a[2] * a[2] - b[2] * b[2];
            focal = 1 / Math.Sqrt(-(p1 * q1 + p2 * q2) / (p1 * p1 + p2 * p2));
            Func<double[], double[]> unproject = v => new[] { v[0] / focal, v[1] / focal, v[2] };
            double scale = 1 / Geometry.Norm(unproject(a));
            if (o[2] < 0) scale = -scale;
            var r1 = Geometry.Scale(unproject(a), scale);
            var r2 = Geometry.Scale(unproject(b), scale);
            r2 = Geometry.Normalize(Geometry.Subtract(r2, Geometry.Scale(r1, Geometry.Dot(r1, r2))));
            var r3 = Geometry.Cross(r1, r2);
            var t = Geometry.Scale(unproject(o), scale);
            // Camera to absolute: the rotation's transpose, and the camera's centre -R^T t.
            var rotation = new double[3, 3];
            for (int i = 0; i < 3; i++) { rotation[0, i] = r1[i]; rotation[1, i] = r2[i]; rotation[2, i] = r3[i]; }
            CoordinateSystem.CameraRotation = rotation;
            CoordinateSystem.CameraPosition = Geometry.Scale(Geometry.Multiply(rotation, t), -1);
        }

        /// <summary>The world position (in the relative coordinate system) that a pixel shows.</summary>
        internal double[] ToWorld(double x, double y)
        {
            if (CalibrationMode != CalCalibrationModeConstants.calPerspective)
                return new[] { Geometry.Cubic(toWorldX, x, y), Geometry.Cubic(toWorldY, x, y) };
            var cs = CoordinateSystem;
            var direction = Geometry.Multiply(cs.CameraRotation, new[] { (x - centerX) / focal, (y - centerY) / focal, 1 });
            var origin = Geometry.MultiplyTransposed(cs.RelativeRotation, Geometry.Subtract(cs.CameraPosition, cs.RelativePosition));
            direction = Geometry.MultiplyTransposed(cs.RelativeRotation, direction);
            double s = -origin[2] / direction[2];
            return new[] { origin[0] + s * direction[0], origin[1] + s * direction[1] };
        }

        /// <summary>The pixel that shows a world position (in the relative coordinate system).</summary>
        internal double[] ToPixel(double x, double y)
        {
            if (CalibrationMode != CalCalibrationModeConstants.calPerspective)
                return new[] { Geometry.Cubic(toPixelX, x, y), Geometry.Cubic(toPixelY, x, y) };
            var cs = CoordinateSystem;
            var absolute = Geometry.Add(Geometry.Multiply(cs.RelativeRotation, new[] { x, y, 0 }), cs.RelativePosition);
            var camera = Geometry.MultiplyTransposed(cs.CameraRotation, Geometry.Subtract(absolute, cs.CameraPosition));
            return new[] { focal * camera[0] / camera[2] + centerX, focal * camera[1] / camera[2] + centerY };
        }

        /// <summary>
        /// Writes into the destination the source as a camera without distortion would see it: each
        /// pixel covers the world area that the source's middle pixel covers, around the world point
        /// the source's middle shows. Pixels that fall outside the source are cleared.
        /// </summary>
        public void CorrectImage(object SourceImage, object DestinationImage, CalInterpolationModeConstants InterpolationMode = CalInterpolationModeConstants.M_BILINEAR, CalOverscanModeConstants OverscanMode = CalOverscanModeConstants.M_OVERSCAN_CLEAR)
        {
            if (!IsCalibrated) throw new COMException("Calibration not done");
            AxMImage source = ImageProcessingEngine.Image(SourceImage), destination = ImageProcessingEngine.Image(DestinationImage);
            int sizeX = source.SizeX, sizeY = source.SizeY, bands = source.NumberOfBands;
            var pixels = new double[bands, sizeX, sizeY];
            source.ForEach((b, x, y) => pixels[b, x, y] = source[b, x, y]);
            double cx = (sizeX - 1) / 2.0, cy = (sizeY - 1) / 2.0;
            var middle = ToWorld(cx, cy);
            var next = ToWorld(cx + 1, cy);
            double step = Math.Sqrt(Math.Pow(next[0] - middle[0], 2) + Math.Pow(next[1] - middle[1], 2));
            destination.ForEach((b, x, y) =>
            {
                var p = ToPixel(middle[0] + (x - cx) * step, middle[1] + (y - cy) * step);
                destination[b, x, y] = Sample(pixels, Math.Min(b, bands - 1), p[0], p[1], InterpolationMode == CalInterpolationModeConstants.M_BILINEAR);
            });
            destination.Changed();
        }

        private static double Sample(double[,,] pixels, int band, double x, double y, bool bilinear)
        {
            int sizeX = pixels.GetLength(1), sizeY = pixels.GetLength(2);
            if (x < 0 || y < 0 || x > sizeX - 1 || y > sizeY - 1) return 0;
            if (!bilinear) return pixels[band, (int)Math.Round(x), (int)Math.Round(y)];
            int x0 = Math.Min((int)x, sizeX - 2), y0 = Math.Min((int)y, sizeY - 2);
            double fx = x - x0, fy = y - y0;
            return (pixels[band, x0, y0] * (1 - fx) + pixels[band, x0 + 1, y0] * fx) * (1 - fy)
                 + (pixels[band, x0, y0 + 1] * (1 - fx) + pixels[band, x0 + 1, y0 + 1] * fx) * fy;
        }

        private class Dot { public double X, Y; public int Column, Row; }

        /// <summary>
        /// The dark dots of a grid (darker than halfway between the image's darkest and lightest
        /// pixel, not touching the border), at their darkness-weighted centres, numbered by column and
        /// row: from the dot nearest the middle, each neighbour is looked for one step away along
        /// the steps seen between the dots already numbered.
        /// </summary>
        private static List<Dot> GridDots(AxMImage image)
        {
            int sizeX = image.SizeX, sizeY = image.SizeY;
            double low = double.MaxValue, high = double.MinValue;
            image.ForEach((b, x, y) => { if (b == 0) { low = Math.Min(low, image[0, x, y]); high = Math.Max(high, image[0, x, y]); } });
            double threshold = (low + high) / 2;
            var seen = new bool[sizeX, sizeY];
            var dots = new List<Dot>();
            for (int y0 = 0; y0 < sizeY; y0++)
                for (int x0 = 0; x0 < sizeX; x0++)
                {
                    if (seen[x0, y0] || image[0, x0, y0] >= threshold) continue;
                    double weight = 0, sumX = 0, sumY = 0;
                    int count = 0;
                    bool border = false;
                    var pending = new Stack<int[]>();
                    pending.Push(new[] { x0, y0 });
                    seen[x0, y0] = true;
                    while (pending.Count > 0)
                    {
                        var p = pending.Pop();
                        double w = threshold - image[0, p[0], p[1]];
                        weight += w; sumX += w * p[0]; sumY += w * p[1]; count++;
                        border |= p[0] == 0 || p[1] == 0 || p[0] == sizeX - 1 || p[1] == sizeY - 1;
                        foreach (var q in new[] { new[] { p[0] + 1, p[1] }, new[] { p[0] - 1, p[1] }, new[] { p[0], p[1] + 1 }, new[] { p[0], p[1] - 1 } })
                            if (q[0] >= 0 && q[1] >= 0 && q[0] < sizeX && q[1] < sizeY && !seen[q[0], q[1]] && image[0, q[0], q[1]] < threshold)
                            {
                                seen[q[0], q[1]] = true;
                                pending.Push(q);
                            }
                    }
                    if (!border && count >= 4) dots.Add(new Dot { X = sumX / weight, Y = sumY / weight });
                }
            if (dots.Count < 5) return new List<Dot>();
            Func<Dot, double, double, Dot> nearest = (from, dx, dy) => dots.Where(d => d != from)
                .OrderBy(d => Math.Pow(d.X - from.X - dx, 2) + Math.Pow(d.Y - from.Y - dy, 2)).First();
            var first = dots.OrderBy(d => Math.Pow(d.X - sizeX / 2.0, 2) + Math.Pow(d.Y - sizeY / 2.0, 2)).First();
            var around = dots.Where(d => d != first).OrderBy(d => Math.Pow(d.X - first.X, 2) + Math.Pow(d.Y - first.Y, 2)).Take(4).ToList();
            var right = around.OrderByDescending(d => d.X - first.X).First();
            var down = around.OrderByDescending(d => d.Y - first.Y).First();
            var steps = new Dictionary<Dot, double[]> { { first, new[] { right.X - first.X, right.Y - first.Y, down.X - first.X, down.Y - first.Y } } };
            var queue = new Queue<Dot>(new[] { first });
            while (queue.Count > 0)
            {
                var dot = queue.Dequeue();
                var step = steps[dot];
                foreach (var d in new[] { new[] { 1, 0 }, new[] { -1, 0 }, new[] { 0, 1 }, new[] { 0, -1 } })
                {
                    double dx = d[0] * step[0] + d[1] * step[2], dy = d[0] * step[1] + d[1] * step[3];
                    var next = nearest(dot, dx, dy);
                    if (steps.ContainsKey(next) || Math.Pow(next.X - dot.X - dx, 2) + Math.Pow(next.Y - dot.Y - dy, 2) > 0.1 * (dx * dx + dy * dy)) continue;
                    next.Column = dot.Column + d[0];
                    next.Row = dot.Row + d[1];
                    var seenStep = (double[])step.Clone();
                    int k = d[0] != 0 ? 0 : 2, sign = d[0] + d[1];
                    seenStep[k] = (next.X - dot.X) * sign;
                    seenStep[k + 1] = (next.Y - dot.Y) * sign;
                    steps[next] = seenStep;
                    queue.Enqueue(next);
                }
            }
            return steps.Keys.ToList();
        }
    }

    /// <summary>Pairs of a pixel position and the world position it shows, numbered from 1.</summary>
    public class CalibrationPointList
    {
        internal readonly List<double[]> Pixels = new List<double[]>(), World = new List<double[]>();

        public int Add(double PixelX = 0, double PixelY = 0, double WorldX = 0, double WorldY = 0, double WorldZ = 0)
        {
            Pixels.Add(new[] { PixelX, PixelY });
            World.Add(new[] { WorldX, WorldY });
            return Pixels.Count;
        }
    }

    /// <summary>The grid's layout: rows and columns of dots, and their spacing in world units.</summary>
    public class CalibrationGridEngine
    {
        public int NumberOfRows { get; set; }
        public int NumberOfColumns { get; set; }
        public double RowSpacing { get; set; } = 1;
        public double ColumnSpacing { get; set; } = 1;
    }

    /// <summary>
    /// The coordinate systems, each as a rotation and a position in the absolute one (the grid's
    /// plane, Z away from the camera): the relative one, in whose plane Z = 0 world positions are
    /// given, and the camera (the tool it is mounted on moves it); and the stored transformations.
    /// </summary>
    public class CoordinateSystemEngine
    {
        internal double[,] RelativeRotation = Geometry.Rotation(0, 0, 0), CameraRotation = Geometry.Rotation(0, 0, 0);
        internal double[] RelativePosition = new double[3], CameraPosition = new double[3];

        public TransformationList Transformations { get; } = new TransformationList();

        /// <summary>
        /// Places the target system: the relative one at the stored transformation from the reference;
        /// the tool (and its camera) moved by it in its own axes. ROTATION_XYZ_GIVEN_XYZ_ANGLES
        /// applies only the rotation.
        /// </summary>
        public void ApplyTransformation(int Index, CalCoordinateSystemConstants ReferenceCoordinateSystem, CalCoordinateSystemConstants TargetCoordinateSystem, CalCoordinateSystemOperationConstants Operation)
        {
            var t = Transformations.Item(Index);
            var rotation = Geometry.Rotation(t.Rotation.X, t.Rotation.Y, t.Rotation.Z);
            var translation = Operation == CalCoordinateSystemOperationConstants.M_ROTATION_XYZ_GIVEN_XYZ_ANGLES ? new double[3] : new[] { t.Translation.X, t.Translation.Y, t.Translation.Z };
            if (TargetCoordinateSystem == CalCoordinateSystemConstants.M_RELATIVE_COORDINATE_SYSTEM)
            {
                RelativeRotation = rotation;
                RelativePosition = translation;
            }
            else
            {
                CameraPosition = Geometry.Add(Geometry.Multiply(CameraRotation, translation), CameraPosition);
                CameraRotation = Geometry.Multiply(CameraRotation, rotation);
            }
        }

        /// <summary>The camera's position in the absolute coordinate system.</summary>
        public void GetTranslation(CalCoordinateSystemConstants ReferenceCoordinateSystem, CalCoordinateSystemConstants TargetCoordinateSystem, ref double X, ref double Y, ref double Z)
        {
            X = CameraPosition[0]; Y = CameraPosition[1]; Z = CameraPosition[2];
        }

        /// <summary>
        /// The camera's orientation as angles in degrees about Y, then X, then Z: its rotation is
        /// Ry(Y) Rx(X) Rz(Z).
        /// </summary>
        public void GetRotationYXZ(CalCoordinateSystemConstants ReferenceCoordinateSystem, CalCoordinateSystemConstants TargetCoordinateSystem, ref double Y, ref double X, ref double Z)
        {
            var m = CameraRotation;
            X = Math.Asin(-m[1, 2]) * 180 / Math.PI;
            Y = Math.Atan2(m[0, 2], m[2, 2]) * 180 / Math.PI;
            Z = Math.Atan2(m[1, 0], m[1, 1]) * 180 / Math.PI;
        }
    }

    /// <summary>The stored transformations, numbered from 1.</summary>
    public class TransformationList
    {
        private readonly List<TransformationEngine> items = new List<TransformationEngine>();

        public int Add(CalTransformationTypeConstants TransformationType)
        {
            items.Add(new TransformationEngine());
            return items.Count;
        }

        public TransformationEngine Item(int Index) { return items[Index - 1]; }
    }

    /// <summary>A translation and a rotation (angles in degrees about X, then Y, then Z).</summary>
    public class TransformationEngine
    {
        public Vector Translation { get; } = new Vector();
        public Vector Rotation { get; } = new Vector();
    }

    public class Vector
    {
        public double X { get; set; }
        public double Y { get; set; }
        public double Z { get; set; }
    }
}
