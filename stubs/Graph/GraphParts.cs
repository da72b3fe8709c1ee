// STAND-IN for the parts of the native graph controls (axes with their ticks and labels, plots,
// cursors, annotations, and their collections), which cannot be had here. They hold what the
// programs give them and the graph and intensity stand-ins draw them.
namespace StandIn
{
    using System;
    using System.Collections.Generic;
    using System.Drawing;
    using System.Linq;
    using System.Reflection;
    using ADVADJUSTERLib;
    using AdvGraphLib;
    using IAdvAxis = AdvGraphLib.IAdvAxis;
    using IAdvLabels = AdvGraphLib.IAdvLabels;

    /// <summary>What the parts need from the control that owns them.</summary>
    internal interface IGraphOwner
    {
        /// <summary>The smallest and largest data value that the axis shows, or null when it shows none.</summary>
        double[] DataRange(GraphAxis axis);

        void Changed();
    }

    internal static class Variant
    {
        public static bool IsMissing(object value) => value == null || value is Missing;

        /// <summary>The numbers of a one-dimensional array of any numeric type, or of one number.</summary>
        public static double[] ToDoubles(object data)
        {
            if (data is Array array)
            {
                return array.Cast<object>().Select(Convert.ToDouble).ToArray();
            }
            return new[] { Convert.ToDouble(data) };
        }

        public static Color ToColor(uint oleColor) => ColorTranslator.FromOle((int)oleColor);
    }

    /// <summary>An axis: X is index 0, the first Y axis index 1, and Add makes more Y axes.</summary>
    public class GraphAxis : IAdvAxis
    {
        private readonly IGraphOwner owner;
        private bool autoScale = true;
        private double minimum;
        private double maximum = 10;

        internal GraphAxis(IGraphOwner owner, int index)
        {
            this.owner = owner;
            Index = index;
        }

        internal int Index { get; }

        /// <summary>The range shown: the data's when autoscaled (widened when flat), else the one set.</summary>
        internal double[] Range()
        {
            double[] data = autoScale ? owner.DataRange(this) : null;
            if (data == null)
            {
                return new[] { minimum, maximum };
            }
            if (data[0] == data[1])
            {
                return new[] { data[0] - 1, data[1] + 1 };
            }
            return data;
        }

        public IAdvTicks Ticks { get; } = new AxisTicks();

        public IAdvLabels Labels { get; } = new AxisLabels();

        /// <summary>Setting either end fixes the range shown so far and leaves autoscale.</summary>
        public object Maximum
        {
            get => Range()[1];
            set { minimum = Range()[0]; maximum = Convert.ToDouble(value); autoScale = false; owner.Changed(); }
        }

        public object Minimum
        {
            get => Range()[0];
            set { maximum = Range()[1]; minimum = Convert.ToDouble(value); autoScale = false; owner.Changed(); }
        }

        public string Caption { get; set; } = "";

        public bool AutoScale
        {
            get => autoScale;
            set { autoScale = value; owner.Changed(); }
        }

        /// <summary>
        /// From here to the end of the class, each member throws NotImplementedException in this
        /// stub instead of doing what the axis of the real graph control does, so a program that
        /// reaches any of them stops with that exception here.
        /// </summary>
        public string _Name { get => throw new NotImplementedException(); set => throw new NotImplementedException(); }
        public string Name { get => throw new NotImplementedException(); set => throw new NotImplementedException(); }
        public object BaseValue { get => throw new NotImplementedException(); set => throw new NotImplementedException(); }
        public bool Visible { get => throw new NotImplementedException(); set => throw new NotImplementedException(); }
        public bool Inverted { get => throw new NotImplementedException(); set => throw new NotImplementedException(); }
        public bool Discrete { get => throw new NotImplementedException(); set => throw new NotImplementedException(); }
        public object DiscreteBase { get => throw new NotImplementedException(); set => throw new NotImplementedException(); }
        public object DiscreteInterval { get => throw new NotImplementedException(); set => throw new NotImplementedException(); }
        public bool Log { get => throw new NotImplementedException(); set => throw new NotImplementedException(); }
        public object LogBase { get => throw new NotImplementedException(); set => throw new NotImplementedException(); }
        public int index => throw new NotImplementedException();
        public string FormatString { get => throw new NotImplementedException(); set => throw new NotImplementedException(); }
        public object ArcStart { get => throw new NotImplementedException(); set => throw new NotImplementedException(); }
        public object ArcEnd { get => throw new NotImplementedException(); set => throw new NotImplementedException(); }
        public int AxisType { get => throw new NotImplementedException(); set => throw new NotImplementedException(); }
        public AdvGraphLib.AdvAlignment CaptionAlignment { get => throw new NotImplementedException(); set => throw new NotImplementedException(); }
        public bool NaturalLog { get => throw new NotImplementedException(); set => throw new NotImplementedException(); }
        public void SetRange(object min, object max) => throw new NotImplementedException();
        public IntPtr TheObject => throw new NotImplementedException();
    }

    /// <summary>The colours of an axis's major and minor ticks.</summary>
    public class AxisTicks : IAdvTicks
    {
        public uint MajorTicksColor { get; set; } = (uint)ColorTranslator.ToOle(Color.Black);

        public uint MinorTicksColor { get; set; } = (uint)ColorTranslator.ToOle(Color.Black);

        /// <summary>
        /// These three members throw NotImplementedException in this stub, unlike the real
        /// control's ticks object; only the two tick colours above are kept.
        /// </summary>
        public ADVADJUSTERLib.AdvDivisionType DivisionType { get => throw new NotImplementedException(); set => throw new NotImplementedException(); }
        public object Major { get => throw new NotImplementedException(); set => throw new NotImplementedException(); }
        public object Minor { get => throw new NotImplementedException(); set => throw new NotImplementedException(); }
    }

    /// <summary>The colour of an axis's tick labels.</summary>
    public class AxisLabels : IAdvLabels
    {
        public uint Color { get; set; } = (uint)ColorTranslator.ToOle(System.Drawing.Color.Black);

        /// <summary>
        /// Every member from here on throws NotImplementedException in this stub, unlike the real
        /// control's labels object; only Color is kept.
        /// </summary>
        public bool Left { get => throw new NotImplementedException(); set => throw new NotImplementedException(); }
        public bool Right { get => throw new NotImplementedException(); set => throw new NotImplementedException(); }
        public bool Above { get => throw new NotImplementedException(); set => throw new NotImplementedException(); }
        public bool Below { get => throw new NotImplementedException(); set => throw new NotImplementedException(); }
        public stdole.IFontDisp Font { get => throw new NotImplementedException(); set => throw new NotImplementedException(); }
        public void let_Font(stdole.IFontDisp pVal) => throw new NotImplementedException();
        public int MaxWidth { get => throw new NotImplementedException(); set => throw new NotImplementedException(); }
        public AdvTextStyle Style { get => throw new NotImplementedException(); set => throw new NotImplementedException(); }
        public bool Radial { get => throw new NotImplementedException(); set => throw new NotImplementedException(); }
    }

    /// <summary>A numbered collection of parts; Item takes the index as any number.</summary>
    public abstract class GraphCollection<T>
    {
        internal readonly List<T> Items = new List<T>();

        public T Item(object index) => Items[Convert.ToInt32(index)];

        public int Count => Items.Count;
    }

    public class GraphAxes : GraphCollection<GraphAxis>, IAdvAxes
    {
        private readonly IGraphOwner owner;

        internal GraphAxes(IGraphOwner owner)
        {
            this.owner = owner;
            Items.Add(new GraphAxis(owner, 0));
            Items.Add(new GraphAxis(owner, 1));
        }

        IAdvAxis IAdvAxes.Item(object index) => Item(index);

        /// <summary>A new Y axis, drawn on the right.</summary>
        public IAdvAxis Add()
        {
            var axis = new GraphAxis(owner, Items.Count);
            Items.Add(axis);
            owner.Changed();
            return axis;
        }

        /// <summary>
        /// Removing axes and looking one up by name throw NotImplementedException in this stub,
        /// unlike the real control; axes can only be added.
        /// </summary>
        public void Remove(object index) => throw new NotImplementedException();
        public void RemoveAll() => throw new NotImplementedException();
        public int IndexFromName(string Name) => throw new NotImplementedException();
    }

    /// <summary>A plot: its points (copied from the caller's arrays), its axes and its colour.</summary>
    public class GraphPlot : IAdvPlot
    {
        private static readonly Color[] Palette = { Color.Yellow, Color.Cyan, Color.Magenta, Color.White, Color.Orange, Color.LightGreen };
        private readonly AdvGraph graph;
        private IAdvAxis yAxis;

        internal GraphPlot(AdvGraph graph, int number)
        {
            this.graph = graph;
            yAxis = graph.AxisList.Items[1];
            LineColor = (uint)ColorTranslator.ToOle(Palette[number % Palette.Length]);
        }

        internal readonly List<double> X = new List<double>();
        internal readonly List<double> Y = new List<double>();

        /// <summary>Plots the values against xFirst, xFirst + xInc, ... (0, 1, ... when left out).</summary>
        public void PlotY(ref object yData, ref object xFirst, ref object xInc)
        {
            double first = Variant.IsMissing(xFirst) ? 0 : Convert.ToDouble(xFirst);
            double inc = Variant.IsMissing(xInc) ? 1 : Convert.ToDouble(xInc);
            double[] y = Variant.ToDoubles(yData);
            X.Clear();
            Y.Clear();
            X.AddRange(y.Select((v, i) => first + i * inc));
            Y.AddRange(y);
            graph.Changed();
        }

        /// <summary>Adds the points to those the plot holds.</summary>
        public void ChartXvsY(ref object xData, ref object yData)
        {
            double[] x = Variant.ToDoubles(xData);
            double[] y = Variant.ToDoubles(yData);
            int n = Math.Min(x.Length, y.Length);
            X.AddRange(x.Take(n));
            Y.AddRange(y.Take(n));
            graph.Charted(this);
        }

        internal void ClearPoints()
        {
            X.Clear();
            Y.Clear();
        }

        public uint LineColor { get; set; }

        public IAdvAxis XAxis => graph.AxisList.Items[0];

        public IAdvAxis YAxis
        {
            get => yAxis;
            set { yAxis = value; graph.Changed(); }
        }

        /// <summary>
        /// From here to the end of the class, each member throws NotImplementedException in this
        /// stub, unlike the real control's plot, including Clear and the other PlotXvsY, ChartY and
        /// ChartXY forms; only PlotY and ChartXvsY take data.
        /// </summary>
        public string _Name { get => throw new NotImplementedException(); set => throw new NotImplementedException(); }
        public void PlotXY(ref object xyData, ref object bXInFirstRow) => throw new NotImplementedException();
        public string Name { get => throw new NotImplementedException(); set => throw new NotImplementedException(); }
        public bool Visible { get => throw new NotImplementedException(); set => throw new NotImplementedException(); }
        public int LineWidth { get => throw new NotImplementedException(); set => throw new NotImplementedException(); }
        public ADVADJUSTERLib.AdvLineStyle LineStyle { get => throw new NotImplementedException(); set => throw new NotImplementedException(); }
        public uint PointColor { get => throw new NotImplementedException(); set => throw new NotImplementedException(); }
        public AdvInterpolation Interpolation { get => throw new NotImplementedException(); set => throw new NotImplementedException(); }
        public object BaseValue { get => throw new NotImplementedException(); set => throw new NotImplementedException(); }
        public bool FillToBase { get => throw new NotImplementedException(); set => throw new NotImplementedException(); }
        public bool LineToBase { get => throw new NotImplementedException(); set => throw new NotImplementedException(); }
        public void Clear() => throw new NotImplementedException();
        public AdvPointStyle PointStyle { get => throw new NotImplementedException(); set => throw new NotImplementedException(); }
        public void let_YAxis(IAdvAxis pVal) => throw new NotImplementedException();
        public bool DrawLines { get => throw new NotImplementedException(); set => throw new NotImplementedException(); }
        public uint LineToBaseColor { get => throw new NotImplementedException(); set => throw new NotImplementedException(); }
        public uint FillToBaseColor { get => throw new NotImplementedException(); set => throw new NotImplementedException(); }
        public AdvPointSize PointSize { get => throw new NotImplementedException(); set => throw new NotImplementedException(); }
        public IntPtr TheObject => throw new NotImplementedException();
        public IAdvPlot BasePlot { get => throw new NotImplementedException(); set => throw new NotImplementedException(); }
        public void let_BasePlot(IAdvPlot pVal) => throw new NotImplementedException();
        public AdvPlotBaseType BaseType { get => throw new NotImplementedException(); set => throw new NotImplementedException(); }
        public int BasePlotIndex => throw new NotImplementedException();
        public void ChangeIndex(int lNewIndex) => throw new NotImplementedException();
        public object DefaultXFirst { get => throw new NotImplementedException(); set => throw new NotImplementedException(); }
        public object DefaultXInc { get => throw new NotImplementedException(); set => throw new NotImplementedException(); }
        public bool DefaultXInFirstRow { get => throw new NotImplementedException(); set => throw new NotImplementedException(); }
        public bool AutoScale { get => throw new NotImplementedException(); set => throw new NotImplementedException(); }
        public bool MultiPlot { get => throw new NotImplementedException(); set => throw new NotImplementedException(); }
        public void PlotXvsY(ref object xData, ref object yData) => throw new NotImplementedException();
        public void ChartY(ref object yData, ref object xInc) => throw new NotImplementedException();
        public void ChartXY(ref object xyData, ref object bXInFirstRow) => throw new NotImplementedException();
        public int index => throw new NotImplementedException();
    }

    public class GraphPlots : GraphCollection<GraphPlot>, IAdvPlots
    {
        private readonly AdvGraph graph;

        internal GraphPlots(AdvGraph graph)
        {
            this.graph = graph;
            Items.Add(new GraphPlot(graph, 0));
        }

        IAdvPlot IAdvPlots.Item(object index) => Item(index);

        public IAdvPlot Add()
        {
            var plot = new GraphPlot(graph, Items.Count);
            Items.Add(plot);
            graph.Changed();
            return plot;
        }

        public void RemoveAll()
        {
            Items.Clear();
            graph.Changed();
        }

        /// <summary>
        /// Removing one plot or looking one up by name throw NotImplementedException in this stub,
        /// unlike the real control; RemoveAll is the only way to drop plots.
        /// </summary>
        public void Remove(object index) => throw new NotImplementedException();
        public int IndexFromName(string Name) => throw new NotImplementedException();
    }

    /// <summary>
    /// What cursors and annotations share: a position that is either free (floating) or held on a
    /// point of their plot (every other snap mode), found again from the plot's data when read.
    /// </summary>
    public abstract class PlotMarker
    {
        protected readonly AdvGraph graph;
        private AdvCursorSnapMode snapMode;
        private IAdvPlot plot;
        private double x;
        private double y;
        private int heldIndex;

        internal PlotMarker(AdvGraph graph, AdvCursorSnapMode snapMode)
        {
            this.graph = graph;
            this.snapMode = snapMode;
        }

        internal GraphPlot BoundPlot => plot as GraphPlot;

        internal bool OnPoint => snapMode != AdvCursorSnapMode.advSnapFloating && snapMode != AdvCursorSnapMode.advSnapFixed
            && BoundPlot != null && BoundPlot.X.Count > 0;

        internal int PointIndexOnPlot => Math.Max(0, Math.Min(heldIndex, BoundPlot.X.Count - 1));

        internal double X => OnPoint ? BoundPlot.X[PointIndexOnPlot] : x;

        internal double Y => OnPoint ? BoundPlot.Y[PointIndexOnPlot] : y;

        /// <summary>The Y axis of the plot, or the first Y axis when the marker has no plot.</summary>
        internal GraphAxis YAxisShown => (BoundPlot?.YAxis as GraphAxis) ?? graph.AxisList.Items[1];

        /// <summary>Where a marker put on a plot first stands: its given point, kept as its free position too.</summary>
        protected virtual int FirstPointIndex(GraphPlot onPlot) => heldIndex;

        public IAdvPlot Plot
        {
            get => plot;
            set
            {
                plot = value;
                if (BoundPlot != null && BoundPlot.X.Count > 0)
                {
                    heldIndex = FirstPointIndex(BoundPlot);
                    x = BoundPlot.X[PointIndexOnPlot];
                    y = BoundPlot.Y[PointIndexOnPlot];
                }
                graph.Changed();
            }
        }

        /// <summary>Leaving a point keeps the position; taking one finds the point nearest the position in X.</summary>
        public AdvCursorSnapMode SnapMode
        {
            get => snapMode;
            set
            {
                double oldX = X, oldY = Y;
                snapMode = value;
                x = oldX;
                y = oldY;
                if (OnPoint)
                {
                    heldIndex = graph.NearestPoint(BoundPlot, oldX);
                }
                graph.Changed();
            }
        }

        public int pointIndex
        {
            get => OnPoint ? PointIndexOnPlot : heldIndex;
            set { heldIndex = value; graph.Changed(); }
        }

        public object XPosition
        {
            get => X;
            set => MoveTo(Convert.ToDouble(value), Y);
        }

        public object YPosition
        {
            get => Y;
            set => MoveTo(X, Convert.ToDouble(value));
        }

        /// <summary>Moves to a position, or onto the plot's point nearest it in X when held on points.</summary>
        internal void MoveTo(double toX, double toY)
        {
            if (snapMode == AdvCursorSnapMode.advSnapFixed)
            {
                return;
            }
            x = toX;
            y = toY;
            if (OnPoint)
            {
                heldIndex = graph.NearestPoint(BoundPlot, toX);
            }
            graph.Changed();
        }

        public uint Color { get; set; } = (uint)ColorTranslator.ToOle(System.Drawing.Color.White);

        public bool Visible { get; set; } = true;
    }

    /// <summary>A crosshair cursor. Its members are public, as programs reach it late-bound.</summary>
    public class GraphCursor : PlotMarker, IAdvCursor
    {
        internal GraphCursor(AdvGraph graph, int index) : base(graph, AdvCursorSnapMode.advSnapPointsOnPlot)
        {
            Index = index;
        }

        internal int Index { get; }

        /// <summary>Cursor n first stands (n + 1) quarters along its plot, so that new cursors don't cover each other.</summary>
        protected override int FirstPointIndex(GraphPlot onPlot) => (Index % 3 + 1) * (onPlot.X.Count - 1) / 4;

        /// <summary>
        /// These members throw NotImplementedException in this stub, unlike the real control's
        /// cursor, among them SetPosition; position is set through XPosition and YPosition instead.
        /// </summary>
        public string _Name { get => throw new NotImplementedException(); set => throw new NotImplementedException(); }
        public string Name { get => throw new NotImplementedException(); set => throw new NotImplementedException(); }
        public ADVADJUSTERLib.AdvLineStyle LineStyle { get => throw new NotImplementedException(); set => throw new NotImplementedException(); }
        public int LineWidth { get => throw new NotImplementedException(); set => throw new NotImplementedException(); }
        public void let_Plot(IAdvPlot pVal) => throw new NotImplementedException();
        public AdvPointStyle PointStyle { get => throw new NotImplementedException(); set => throw new NotImplementedException(); }
        public void SetPosition(ref object XPosition, ref object YPosition) => throw new NotImplementedException();
        public AdvCrosshairsStyle CrosshairsStyle { get => throw new NotImplementedException(); set => throw new NotImplementedException(); }
        public int plotIndex => throw new NotImplementedException();
        public int index => throw new NotImplementedException();
    }

    public class GraphCursors : GraphCollection<GraphCursor>, IAdvCursors
    {
        private readonly AdvGraph graph;

        internal GraphCursors(AdvGraph graph)
        {
            this.graph = graph;
        }

        IAdvCursor IAdvCursors.Item(object index) => Item(index);

        public IAdvCursor Add()
        {
            var cursor = new GraphCursor(graph, Items.Count);
            Items.Add(cursor);
            graph.Changed();
            return cursor;
        }

        /// <summary>
        /// Removing cursors and looking one up by name throw NotImplementedException in this stub,
        /// unlike the real control.
        /// </summary>
        public void Remove(object index) => throw new NotImplementedException();
        public void RemoveAll() => throw new NotImplementedException();
        public int IndexFromName(string Name) => throw new NotImplementedException();
    }

    /// <summary>A caption pointing at a position, drawn (CaptionRelativeX, CaptionRelativeY) pixels from it.</summary>
    public class GraphAnnotation : PlotMarker, IAdvAnnotation
    {
        internal GraphAnnotation(AdvGraph graph) : base(graph, AdvCursorSnapMode.advSnapFloating)
        {
        }

        public string Caption { get; set; } = "";

        public int CaptionRelativeX { get; set; } = 20;

        public int CaptionRelativeY { get; set; } = -20;

        /// <summary>
        /// These members throw NotImplementedException in this stub, unlike the real control's
        /// annotation, among them SetPosition, the font and the frame and text colours.
        /// </summary>
        public string _Name { get => throw new NotImplementedException(); set => throw new NotImplementedException(); }
        public string Name { get => throw new NotImplementedException(); set => throw new NotImplementedException(); }
        public ADVADJUSTERLib.AdvLineStyle LineStyle { get => throw new NotImplementedException(); set => throw new NotImplementedException(); }
        public int LineWidth { get => throw new NotImplementedException(); set => throw new NotImplementedException(); }
        public void let_Plot(IAdvPlot pVal) => throw new NotImplementedException();
        public AdvPointStyle EndPointStyle { get => throw new NotImplementedException(); set => throw new NotImplementedException(); }
        public void SetPosition(ref object XPosition, ref object YPosition) => throw new NotImplementedException();
        public int plotIndex => throw new NotImplementedException();
        public stdole.IFontDisp Font { get => throw new NotImplementedException(); set => throw new NotImplementedException(); }
        public void let_Font(stdole.IFontDisp pVal) => throw new NotImplementedException();
        public int index => throw new NotImplementedException();
        public bool ShowFrame { get => throw new NotImplementedException(); set => throw new NotImplementedException(); }
        public uint CaptionFrameColor { get => throw new NotImplementedException(); set => throw new NotImplementedException(); }
        public uint CaptionTextColor { get => throw new NotImplementedException(); set => throw new NotImplementedException(); }
    }

    public class GraphAnnotations : GraphCollection<GraphAnnotation>, IAdvAnnotations
    {
        private readonly AdvGraph graph;

        internal GraphAnnotations(AdvGraph graph)
        {
            this.graph = graph;
        }

        IAdvAnnotation IAdvAnnotations.Item(object index) => Item(index);

        public IAdvAnnotation Add()
        {
            var annotation = new GraphAnnotation(graph);
            Items.Add(annotation);
            graph.Changed();
            return annotation;
        }

        /// <summary>
        /// Removing annotations and looking one up by name throw NotImplementedException in this
        /// stub, unlike the real control.
        /// </summary>
        public void Remove(object index) => throw new NotImplementedException();
        public void RemoveAll() => throw new NotImplementedException();
        public int IndexFromName(string Name) => throw new NotImplementedException();
    }
}
