// Stand-in for the DravoTec.WinForms chart core (not available): the chart's data, series, axes,
// titles, markers and the small attribute objects the designers set. Only members the callers use.
using System;
using System.Collections.Generic;
using System.Collections.ObjectModel;
using System.Drawing;
using System.Drawing.Drawing2D;
using System.Windows.Forms;

namespace DravoTec.WinForms
{
	// What lies under the mouse. Each form tests its own names for the same place, so names that
	// mean the same place share one value: a click in the plot area reports ChartArea (also Series,
	// AxisGridBackground ...), on a marker Point (also DrawPoints, Markers), on the axis labels or
	// axis title Axis, on a chart title Title, anywhere else Background.
	public enum HitType
	{
		Background, ChartArea, Point, Axis, Title, LegendBox, LegendItem, MariaLabel, MariaLegend, Annotation,
		Series = ChartArea, AxisGridBackground = ChartArea, AxisGridLine = ChartArea, GridLine = ChartArea,
		CustomGridLine = ChartArea, Lines = ChartArea,
		DrawPoints = Point, Markers = Point,
		AxisLabel = Axis, AxisTicks = Axis, AxisLine = Axis, AxisPanel = Axis, AxisStrip = Axis, ScaleText = Axis,
		AxisTitle = Axis,
		Text = Title, TextBackground = Title
	}

	public enum Gallery { Lines, Scatter }
	public enum MarkerShape { None, Rect, Cross, Diamond, Triangle, X }
	public enum AxisFormat { Number }
	public enum FileFormat { Binary }
	public enum PaintStyles { Control }
	public enum PageOrientation { Portrait, Landscape }
	public enum HighlightSpeed { Normal, Fast, VeryFast }
	public enum RandomDataStyles { Values, Gradual, Sinus, Uniform }
	public enum Shadow { None }

	public delegate void HitTestEventHandler(object sender, HitTestEventArgs e);

	// Mouse arguments plus what was hit; Series and Point are -1 unless a data point was hit.
	public class HitTestEventArgs : MouseEventArgs
	{
		public HitTestEventArgs(MouseEventArgs e, HitType hit, int series, int point)
			: base(e.Button, e.Clicks, e.X, e.Y, e.Delta)
		{
			HitType = hit; Series = series; Point = point;
		}
		public HitType HitType { get; }
		public int Series { get; }
		public int Point { get; }
	}

	// Base of every part that belongs to a chart: a change repaints the chart and Io saves or loads it.
	public abstract class ChartPart
	{
		Chart c;
		internal ChartPart Up;
		internal Chart C { get { return c ?? Up?.C; } set { c = value; } }
		protected void Set<T>(ref T field, T value) { field = value; C?.Changed(); }
		internal abstract void Io(ChartArchive a);
	}

	public class ChartList<T> : Collection<T> where T : ChartPart
	{
		readonly ChartPart owner;
		internal ChartList(ChartPart owner) { this.owner = owner; }
		public void AddRange(T[] items) { foreach (T t in items) Add(t); }
		protected override void InsertItem(int i, T t) { t.Up = owner; base.InsertItem(i, t); owner.C?.Changed(); }
		protected override void SetItem(int i, T t) { t.Up = owner; base.SetItem(i, t); owner.C?.Changed(); }
		protected override void RemoveItem(int i) { base.RemoveItem(i); owner.C?.Changed(); }
		protected override void ClearItems() { base.ClearItems(); owner.C?.Changed(); }
	}

	// Values pushed cell by cell. Writing past Series or Points grows them. An X never written is the
	// point index; a Y never written is hidden (NaN).
	public sealed class ChartData : ChartPart
	{
		internal double[][] xs = new double[0][], ys = new double[0][];
		internal int n, m;
		internal ChartData() { X = new DataValues(this, true); Y = new DataValues(this, false); }
		public int Series { get { return n; } set { Fit(value, m); C?.PointsReset(); } }
		public int Points { get { return m; } set { Fit(n, value); C?.PointsReset(); } }
		public DataValues X { get; }
		public DataValues Y { get; }

		internal void Fit(int series, int points)
		{
			Array.Resize(ref xs, series);
			Array.Resize(ref ys, series);
			for (int s = 0; s < series; s++)
			{
				Grow(ref xs[s], points, true);
				Grow(ref ys[s], points, false);
			}
			n = series; m = points;
			C?.GrowSeries(series);
		}

		static void Grow(ref double[] a, int len, bool x)
		{
			if (a == null || a.Length == len) return;
			int old = a.Length;
			Array.Resize(ref a, len);
			for (int i = old; i < len; i++) a[i] = x ? i : double.NaN;
		}

		internal double Get(bool x, int s, int p)
		{
			double[] a = s < n ? (x ? xs : ys)[s] : null;
			return a != null && p < a.Length ? a[p] : x ? p : double.NaN;
		}

		internal void Put(bool x, int s, int p, double v)
		{
			if (s >= n || p >= m) Fit(Math.Max(n, s + 1), Math.Max(m, p + 1));
			double[][] arr = x ? xs : ys;
			if (arr[s] == null)
			{
				arr[s] = new double[0];
				Grow(ref arr[s], m, x);
			}
			arr[s][p] = v;
		}

		internal override void Io(ChartArchive a)
		{
			a.Io(ref n); a.Io(ref m);
			if (a.Loading) { xs = new double[n][]; ys = new double[n][]; }
			for (int s = 0; s < n; s++) { a.Io(ref xs[s]); a.Io(ref ys[s]); }
		}
	}

	// X or Y values of the chart data, indexed (series, point).
	public sealed class DataValues
	{
		readonly ChartData d; readonly bool x;
		internal DataValues(ChartData d, bool x) { this.d = d; this.x = x; }
		public double this[int series, int point]
		{
			get { return d.Get(x, series, point); }
			set { d.Put(x, series, point, value); }
		}
	}

	// Attributes of single points, created when first asked for.
	public sealed class PointsCollection
	{
		internal readonly Dictionary<long, PointAttributes> map = new Dictionary<long, PointAttributes>();
		readonly ChartData d;
		internal PointsCollection(ChartData d) { this.d = d; }
		public int Count { get { return d.Points; } }
		public PointAttributes this[int series, int point]
		{
			get
			{
				long k = ((long)series << 32) | (uint)point;
				PointAttributes pa;
				if (!map.TryGetValue(k, out pa)) map[k] = pa = new PointAttributes { Up = d };
				return pa;
			}
		}
	}

	public class PointAttributes : ChartPart
	{
		public PointAttributes() { Line = new LineAttributes { Up = this }; }
		public object Tag { get; set; }
		public LineAttributes Line { get; }
		internal override void Io(ChartArchive a) { Line.Io(a); }
	}

	public sealed class LineAttributes : ChartPart
	{
		short width = 1; DashStyle style;
		public short Width { get { return width; } set { Set(ref width, value); } }
		public DashStyle Style { get { return style; } set { Set(ref style, value); } }
		internal override void Io(ChartArchive a) { a.Io(ref width); a.Io(ref style); }
	}

	public sealed class SeriesAttributes : PointAttributes
	{
		bool visible = true; Color color, alternate; MarkerShape? shape; short size = 3, step = 1; string text;
		public bool Visible { get { return visible; } set { Set(ref visible, value); } }
		public Color Color { get { return color; } set { Set(ref color, value); } }
		public Color AlternateColor { get { return alternate; } set { Set(ref alternate, value); } }
		// Unset means the chart's AllSeries.MarkerShape.
		public MarkerShape MarkerShape { get { return shape ?? MarkerShape.Rect; } set { Set(ref shape, value); } }
		internal MarkerShape? Shape { get { return shape; } }
		public short MarkerSize { get { return size; } set { Set(ref size, value); } }
		public short MarkerStep { get { return step; } set { Set(ref step, value); } }
		public string Text { get { return text; } set { Set(ref text, value); } }

		internal override void Io(ChartArchive a)
		{
			base.Io(a);
			a.Io(ref visible); a.Io(ref color); a.Io(ref alternate); a.Io(ref size); a.Io(ref step); a.Io(ref text);
			int sh = shape.HasValue ? (int)shape.Value : -1;
			a.Io(ref sh);
			shape = sh < 0 ? (MarkerShape?)null : (MarkerShape)sh;
		}
	}

	public sealed class AllSeriesAttributes : ChartPart
	{
		Gallery gallery; MarkerShape shape = MarkerShape.Rect;
		public Gallery Gallery { get { return gallery; } set { Set(ref gallery, value); } }
		public MarkerShape MarkerShape { get { return shape; } set { Set(ref shape, value); } }
		internal override void Io(ChartArchive a) { a.Io(ref gallery); a.Io(ref shape); }
	}

	public class Title : ChartPart
	{
		string text; Font font; StringAlignment align = StringAlignment.Center; int separation;
		public string Text { get { return text; } set { Set(ref text, value); } }
		public Font Font { get { return font ?? Control.DefaultFont; } set { Set(ref font, value); } }
		// Where the axis title sits along its axis.
		public StringAlignment LineAlignment { get { return align; } set { Set(ref align, value); } }
		public int Separation { get { return separation; } set { Set(ref separation, value); } }
		internal override void Io(ChartArchive a) { a.Io(ref text); a.Io(ref font); a.Io(ref align); a.Io(ref separation); }
	}

	public sealed class TitleDockable : Title
	{
		DockArea dock = DockArea.Top;
		// Bottom stacks the title under the plot; any other side stacks it above.
		public DockArea Dock { get { return dock; } set { Set(ref dock, value); } }
		internal override void Io(ChartArchive a) { base.Io(a); a.Io(ref dock); }
	}

	// A marker line across the plot at Value, with Text beside it.
	public sealed class CustomGridLine : ChartPart
	{
		string text; double val; bool showLine = true, showText = true; int width = 1;
		Color color = Color.Black, textColor; StringAlignment align, lineAlign; LineCap endCap; Font font; DashStyle style;
		public string Text { get { return text; } set { Set(ref text, value); } }
		public double Value { get { return val; } set { Set(ref val, value); } }
		public bool ShowLine { get { return showLine; } set { Set(ref showLine, value); } }
		public bool ShowText { get { return showText; } set { Set(ref showText, value); } }
		public int Width { get { return width; } set { Set(ref width, value); } }
		public Color Color { get { return color; } set { Set(ref color, value); } }
		// Empty means the line colour.
		public Color TextColor { get { return textColor; } set { Set(ref textColor, value); } }
		// Along the line: Near = bottom, Far = top. Across it: Near = left, Far = right.
		public StringAlignment Alignment { get { return align; } set { Set(ref align, value); } }
		public StringAlignment LineAlignment { get { return lineAlign; } set { Set(ref lineAlign, value); } }
		public LineCap EndCap { get { return endCap; } set { Set(ref endCap, value); } }
		public Font Font { get { return font; } set { Set(ref font, value); } }
		public DashStyle Style { get { return style; } set { Set(ref style, value); } }

		internal override void Io(ChartArchive a)
		{
			a.Io(ref text); a.Io(ref val); a.Io(ref showLine); a.Io(ref showText); a.Io(ref width); a.Io(ref color);
			a.Io(ref textColor); a.Io(ref align); a.Io(ref lineAlign); a.Io(ref endCap); a.Io(ref font); a.Io(ref style);
		}
	}

	// A shaded band of the axis from From to To, labelled with Text.
	public sealed class AxisSection : ChartPart
	{
		double from, to; bool visible = true; string text; Color back = Color.LightYellow;
		public double From { get { return from; } set { Set(ref from, value); } }
		public double To { get { return to; } set { Set(ref to, value); } }
		public bool Visible { get { return visible; } set { Set(ref visible, value); } }
		public string Text { get { return text; } set { Set(ref text, value); } }
		public Color BackColor { get { return back; } set { Set(ref back, value); } }
		internal override void Io(ChartArchive a) { a.Io(ref from); a.Io(ref to); a.Io(ref visible); a.Io(ref text); a.Io(ref back); }
	}

	public sealed class LabelsFormat : ChartPart
	{
		int decimals = -1; AxisFormat format;
		// -1: as many as the label step needs.
		public int Decimals { get { return decimals; } set { Set(ref decimals, value); } }
		public AxisFormat Format { get { return format; } set { Set(ref format, value); } }
		internal override void Io(ChartArchive a) { a.Io(ref decimals); a.Io(ref format); }
	}

	// An axis. Min and Max not set (NaN) follow the data. The scroll view is the part of Min..Max on
	// show; none set (NaN) shows it all.
	public sealed class Axis : ChartPart
	{
		internal readonly bool horizontal;
		internal double min = double.NaN, max = double.NaN, v0 = double.NaN, v1 = double.NaN;
		double step, minorStep; bool autoScroll, visible = true; short angle; Font font; Title title;

		internal Axis(Chart c, bool horizontal)
		{
			C = c; this.horizontal = horizontal;
			title = new Title { Up = this };
			LabelsFormat = new LabelsFormat { Up = this };
			CustomGridLines = new ChartList<CustomGridLine>(this);
			Sections = new ChartList<AxisSection>(this);
		}

		public double Min { get { return Range().Item1; } set { Set(ref min, value); } }
		public double Max { get { return Range().Item2; } set { Set(ref max, value); } }
		public double Step { get { return step; } set { Set(ref step, value); } }
		public double MinorStep { get { return minorStep; } set { Set(ref minorStep, value); } }
		public bool AutoScroll { get { return autoScroll; } set { Set(ref autoScroll, value); } }
		public bool Visible { get { return visible; } set { Set(ref visible, value); } }
		public short LabelAngle { get { return angle; } set { Set(ref angle, value); } }
		public Font Font { get { return font; } set { Set(ref font, value); } }
		public Title Title { get { return title; } set { if (value != null) value.Up = this; Set(ref title, value); } }
		public LabelsFormat LabelsFormat { get; }
		public ChartList<CustomGridLine> CustomGridLines { get; }
		public ChartList<AxisSection> Sections { get; }

		// Start of the scroll view; setting it moves the view and keeps its width.
		public double ScrollPosition
		{
			get { double a, b; GetScrollView(out a, out b); return a; }
			set { double a, b; GetScrollView(out a, out b); SetScrollView(value, value + b - a); }
		}

		public void GetScrollView(out double min, out double max)
		{
			if (double.IsNaN(v0)) { var r = Range(); min = r.Item1; max = r.Item2; }
			else { min = v0; max = v1; }
		}

		// Equal ends (0, 0) show the whole range again.
		public void SetScrollView(double min, double max)
		{
			v0 = min == max ? double.NaN : Math.Min(min, max);
			v1 = min == max ? double.NaN : Math.Max(min, max);
			C?.Changed();
		}

		public void Zoom(double min, double max) { SetScrollView(min, max); }
		public void ZoomOff() { SetScrollView(0, 0); }

		// The axis value at a pixel of the chart on screen (x for AxisX, y for the others).
		public double PixelToValue(int pixel)
		{
			Rectangle p = C.ScreenLayout().Plot;
			double a, b; GetScrollView(out a, out b);
			return horizontal ? a + (pixel - p.Left) * (b - a) / Math.Max(1, p.Width)
				: b - (pixel - p.Top) * (b - a) / Math.Max(1, p.Height);
		}

		internal Tuple<double, double> Range()
		{
			double lo = min, hi = max;
			if (double.IsNaN(lo) || double.IsNaN(hi))
			{
				var d = C?.DataRange(horizontal) ?? Tuple.Create(0.0, 1.0);
				double s = Chart.NiceStep((d.Item2 - d.Item1) / 8);
				if (double.IsNaN(lo)) lo = horizontal ? d.Item1 : Math.Floor(d.Item1 / s) * s;
				if (double.IsNaN(hi)) hi = horizontal ? d.Item2 : Math.Ceiling(d.Item2 / s) * s;
			}
			return Tuple.Create(lo, hi);
		}

		internal override void Io(ChartArchive a)
		{
			a.Io(ref min); a.Io(ref max); a.Io(ref v0); a.Io(ref v1); a.Io(ref step); a.Io(ref minorStep);
			a.Io(ref autoScroll); a.Io(ref visible); a.Io(ref angle); a.Io(ref font);
			title.Io(a); LabelsFormat.Io(a); a.Items(CustomGridLines); a.Items(Sections);
		}
	}

	// Margins around the plot area; the plot keeps at least the room its labels need.
	public sealed class PlotMargin : ChartPart
	{
		int top = -1, bottom = -1, left = -1, right = -1;
		public int Top { get { return top; } set { Set(ref top, value); } }
		public int Bottom { get { return bottom; } set { Set(ref bottom, value); } }
		public int Left { get { return left; } set { Set(ref left, value); } }
		public int Right { get { return right; } set { Set(ref right, value); } }
		internal override void Io(ChartArchive a) { a.Io(ref top); a.Io(ref bottom); a.Io(ref left); a.Io(ref right); }
	}

	// Settings kept for the designer; they change nothing this stand-in draws.
	public sealed class ChartPrinter { public PageOrientation Orientation { get; set; } }
	public sealed class HighlightAttributes { public bool Dimmed { get; set; } public bool Enabled { get; set; } public bool IgnorePointAttributes { get; set; } public HighlightSpeed Speed { get; set; } }
	public sealed class LegendBoxAttributes { public DockArea Dock { get; set; } public bool Visible { get; set; } }
	public sealed class Pane { public Title Title { get; } = new Title(); }
	public sealed class RandomDataAttributes { public int Points { get; set; } public int Series { get; set; } public RandomDataStyles Style { get; set; } }
	public sealed class ToolBarAttributes { public DockBorder Border { get; set; } }
	public sealed class View3DAttributes { public int AngleX { get; set; } public int AngleY { get; set; } public bool Enabled { get; set; } public bool Rotated { get; set; } public Shadow Shadow { get; set; } }
}
