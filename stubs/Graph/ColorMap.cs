// STAND-IN for the intensity graph's colour map and colour table, parts of a native control that
// cannot be had here. The map holds (x, y, z) points; with Interpolation on it gives the z of any
// place between them: a thin-plate spline through the points (Spline) or their inverse-distance
// weighted mean (InverseDistance). The colour table turns a z, as a share of the map's z range,
// into a colour from the entries it loaded from a .clr file: one entry a line, "share red green
// blue" (share 0 to 1, colours 0 to 255; lines starting with # are notes), blended between entries.
namespace StandIn
{
    using System;
    using System.Collections.Generic;
    using System.Drawing;
    using System.Globalization;
    using System.IO;
    using System.Linq;
    using AdvGraphLib;

    public class ColorTable : IAdvColorTable
    {
        private readonly IGraphOwner owner;
        private List<KeyValuePair<double, Color>> entries = new List<KeyValuePair<double, Color>>
        {
            new KeyValuePair<double, Color>(0, Color.Blue),
            new KeyValuePair<double, Color>(1, Color.Red),
        };

        internal ColorTable(IGraphOwner owner)
        {
            this.owner = owner;
        }

        /// <summary>Reads the entries of a .clr file.</summary>
        public void LoadFromFile(string filePath, int reserved)
        {
            var read = new List<KeyValuePair<double, Color>>();
            foreach (string line in File.ReadAllLines(filePath).Select(l => l.Trim()).Where(l => l.Length > 0 && !l.StartsWith("#")))
            {
                double[] f = line.Split(new[] { ' ', '\t', ',' }, StringSplitOptions.RemoveEmptyEntries)
                    .Select(s => double.Parse(s, CultureInfo.InvariantCulture)).ToArray();
                if (f.Length != 4)
                {
                    throw new FormatException(filePath + ": \"" + line + "\" is not \"share red green blue\".");
                }
                read.Add(new KeyValuePair<double, Color>(f[0], Color.FromArgb((int)f[1], (int)f[2], (int)f[3])));
            }
            if (read.Count == 0)
            {
                throw new FormatException(filePath + " holds no colour.");
            }
            entries = read.OrderBy(e => e.Key).ToList();
            owner.Changed();
        }

        public int ItemsCount => entries.Count;

        public void GetItem(int index, out uint Color, out object proportionValue)
        {
            Color = (uint)ColorTranslator.ToOle(entries[index].Value);
            proportionValue = entries[index].Key;
        }

        /// <summary>The colour of a share of the range: blended between the two entries around it.</summary>
        internal Color ColorAt(double share)
        {
            if (double.IsNaN(share) || share <= entries[0].Key)
            {
                return entries[0].Value;
            }
            for (int i = 1; i < entries.Count; i++)
            {
                if (share <= entries[i].Key)
                {
                    var a = entries[i - 1];
                    var b = entries[i];
                    double t = b.Key > a.Key ? (share - a.Key) / (b.Key - a.Key) : 1;
                    return Color.FromArgb(
                        (int)Math.Round(a.Value.R + t * (b.Value.R - a.Value.R)),
                        (int)Math.Round(a.Value.G + t * (b.Value.G - a.Value.G)),
                        (int)Math.Round(a.Value.B + t * (b.Value.B - a.Value.B)));
                }
            }
            return entries[entries.Count - 1].Value;
        }

        public bool Interpolation { get => throw new NotImplementedException(); set => throw new NotImplementedException(); }
        public bool Visible { get => throw new NotImplementedException(); set => throw new NotImplementedException(); }
        public uint MissingColor { get => throw new NotImplementedException(); set => throw new NotImplementedException(); }
        public AdvGraphLib.IAdvAxis Axis => throw new NotImplementedException();
        public void GetColor(out uint Color, object value, bool proportion) => throw new NotImplementedException();
        public void SetColor(uint Color, object value, bool proportion) => throw new NotImplementedException();
        public void SaveToFile(string filePath, int reserved) => throw new NotImplementedException();
        public void GetTheObject(IntPtr pVal) => throw new NotImplementedException();
        public void SetItem(int index, ref uint Color, ref object proportionValue) => throw new NotImplementedException();
    }

    public class GradientMap : IAdvGradientMap
    {
        private readonly IGraphOwner owner;
        private bool interpolation = true;
        private AdvMapInterpolationType interpolationType = AdvMapInterpolationType.Spline;
        private double[] splineWeights;

        internal GradientMap(IGraphOwner owner)
        {
            this.owner = owner;
            ColorTable = new ColorTable(owner);
        }

        internal double[] X = new double[0];
        internal double[] Y = new double[0];
        internal double[] Z = new double[0];

        public IAdvColorTable ColorTable { get; set; }

        public bool Interpolation
        {
            get => interpolation;
            set { interpolation = value; owner.Changed(); }
        }

        public AdvMapInterpolationType InterpolationType
        {
            get => interpolationType;
            set { interpolationType = value; owner.Changed(); }
        }

        /// <summary>Maps the points of three arrays of equal length.</summary>
        public void MapXvsYvsZ(ref object xData, ref object yData, ref object zData)
        {
            double[] x = Variant.ToDoubles(xData), y = Variant.ToDoubles(yData), z = Variant.ToDoubles(zData);
            int n = Math.Min(x.Length, Math.Min(y.Length, z.Length));
            Map(x.Take(n).ToArray(), y.Take(n).ToArray(), z.Take(n).ToArray());
        }

        /// <summary>Maps an n x 3 array, one (x, y, z) point a row, or a 3 x n one when pointPerRow is false.</summary>
        public void MapXYZ(ref object xyzData, ref object pointPerRow)
        {
            var data = (Array)xyzData;
            bool perRow = Variant.IsMissing(pointPerRow) || Convert.ToBoolean(pointPerRow);
            int n = data.GetLength(perRow ? 0 : 1);
            int rows = data.GetLowerBound(0), columns = data.GetLowerBound(1);
            Func<int, int, double> at = (point, part) => Convert.ToDouble(perRow ? data.GetValue(rows + point, columns + part) : data.GetValue(rows + part, columns + point));
            Map(Enumerable.Range(0, n).Select(i => at(i, 0)).ToArray(), Enumerable.Range(0, n).Select(i => at(i, 1)).ToArray(), Enumerable.Range(0, n).Select(i => at(i, 2)).ToArray());
        }

        private void Map(double[] x, double[] y, double[] z)
        {
            X = x;
            Y = y;
            Z = z;
            splineWeights = null;
            owner.Changed();
        }

        public void ClearData() => Map(new double[0], new double[0], new double[0]);

        /// <summary>The z at a place between the points, by the map's interpolation type.</summary>
        internal double ZAt(double x, double y)
        {
            if (interpolationType == AdvMapInterpolationType.InverseDistance)
            {
                double sum = 0, weights = 0;
                for (int i = 0; i < X.Length; i++)
                {
                    double d2 = Distance2(i, x, y);
                    if (d2 == 0)
                    {
                        return Z[i];
                    }
                    sum += Z[i] / d2;
                    weights += 1 / d2;
                }
                return sum / weights;
            }
            double[] w = SplineWeights();
            int n = X.Length;
            double z = w[n] + w[n + 1] * x + w[n + 2] * y;
            for (int i = 0; i < n; i++)
            {
                z += w[i] * Kernel(Distance2(i, x, y));
            }
            return z;
        }

        private double Distance2(int i, double x, double y) => (X[i] - x) * (X[i] - x) + (Y[i] - y) * (Y[i] - y);

        private static double Kernel(double r2) => r2 <= 0 ? 0 : 0.5 * r2 * Math.Log(r2);

        /// <summary>
        /// The thin-plate spline through the points: one weight a point, then the plane's three terms,
        /// from the system [K P; P' 0] w = [z; 0], solved by elimination with partial pivoting.
        /// Points that fall on an earlier one are left out.
        /// </summary>
        private double[] SplineWeights()
        {
            if (splineWeights != null)
            {
                return splineWeights;
            }
            int n = X.Length, size = n + 3;
            var a = new double[size, size + 1];
            for (int i = 0; i < n; i++)
            {
                bool repeated = Enumerable.Range(0, i).Any(j => X[j] == X[i] && Y[j] == Y[i]);
                for (int j = 0; j < n && !repeated; j++)
                {
                    a[i, j] = Kernel(Distance2(j, X[i], Y[i]));
                }
                a[i, i] += repeated ? 1 : 0;
                a[i, n] = repeated ? 0 : 1;
                a[i, n + 1] = repeated ? 0 : X[i];
                a[i, n + 2] = repeated ? 0 : Y[i];
                a[n, i] = a[i, n];
                a[n + 1, i] = a[i, n + 1];
                a[n + 2, i] = a[i, n + 2];
                a[i, size] = repeated ? 0 : Z[i];
            }
            for (int c = 0; c < size; c++)
            {
                int pivot = c;
                for (int r = c + 1; r < size; r++)
                {
                    if (Math.Abs(a[r, c]) > Math.Abs(a[pivot, c]))
                    {
                        pivot = r;
                    }
                }
                for (int k = 0; k <= size; k++)
                {
                    double t = a[c, k];
                    a[c, k] = a[pivot, k];
                    a[pivot, k] = t;
                }
                if (a[c, c] == 0)
                {
                    continue;
                }
                for (int r = 0; r < size; r++)
                {
                    double f = r == c ? 0 : a[r, c] / a[c, c];
                    for (int k = c; f != 0 && k <= size; k++)
                    {
                        a[r, k] -= f * a[c, k];
                    }
                }
            }
            splineWeights = Enumerable.Range(0, size).Select(i => a[i, i] == 0 ? 0 : a[i, size] / a[i, i]).ToArray();
            return splineWeights;
        }

        public string _Name { get => throw new NotImplementedException(); set => throw new NotImplementedException(); }
        public string Name { get => throw new NotImplementedException(); set => throw new NotImplementedException(); }
        public bool Visible { get => throw new NotImplementedException(); set => throw new NotImplementedException(); }
        public bool AutoScale { get => throw new NotImplementedException(); set => throw new NotImplementedException(); }
        public int MForBSpline { get => throw new NotImplementedException(); set => throw new NotImplementedException(); }
        public int NForBSpline { get => throw new NotImplementedException(); set => throw new NotImplementedException(); }
        public int HorGridsCnt { get => throw new NotImplementedException(); set => throw new NotImplementedException(); }
        public int VerGridsCnt { get => throw new NotImplementedException(); set => throw new NotImplementedException(); }
        public object MuForShepard { get => throw new NotImplementedException(); set => throw new NotImplementedException(); }
        public bool PixelInterpolation { get => throw new NotImplementedException(); set => throw new NotImplementedException(); }
        public object DistanceLimit { get => throw new NotImplementedException(); set => throw new NotImplementedException(); }
        public int MinimumPointsCount { get => throw new NotImplementedException(); set => throw new NotImplementedException(); }
        public AdvGraphLib.IAdvAxis XAxis => throw new NotImplementedException();
        public AdvGraphLib.IAdvAxis YAxis { get => throw new NotImplementedException(); set => throw new NotImplementedException(); }
        public void let_YAxis(AdvGraphLib.IAdvAxis pVal) => throw new NotImplementedException();
        public int index => throw new NotImplementedException();
        public bool DefaultPointPerRow { get => throw new NotImplementedException(); set => throw new NotImplementedException(); }
    }
}
