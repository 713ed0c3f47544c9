// Stand-in for the DravoTec.WinForms chart core (not available): the chart control. It draws line and
// scatter series with plain GDI+, scrolls and zooms its axes, reports what lies under the mouse,
// copies itself through a binary Export/Import and paints itself into any Graphics (printing).
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Drawing.Drawing2D;
using System.Globalization;
using System.IO;
using System.Text;
using System.Windows.Forms;

namespace DravoTec.WinForms
{
	/// <summary>
	/// Renders a chart control with GDI+ and recomputes its whole layout on each paint and each hit
	/// test. Lay subtracts the border adornment, docked titles and axis label bands from the bounds
	/// to find the plot rectangle, and Px/Py map data values into that rectangle. Draw paints the
	/// background and border adornments first, then the grid, series, custom grid lines, crosshairs
	/// and axes, clipping the series to the plot. Changed keeps the hidden-or-shown scroll bar in
	/// step with AxisX: bar positions 0 to 10000 span the part of the X range that lies outside the
	/// visible width. Export and Import run one Io method, so properties are written and read in
	/// the same order. Each mouse event is re-raised with a HitTestEventArgs from Hit, which picks
	/// the nearest visible marker within MarkerSize + 3 pixels.
	/// </summary>
	public class Chart : Control, ISupportInitialize, IAdornmentHost, IFrameAmbient
	{
		static readonly Color[] palette = { Color.RoyalBlue, Color.Firebrick, Color.ForestGreen, Color.DarkOrange, Color.DarkViolet, Color.Teal };
		static readonly Graphics measure = Graphics.FromImage(new Bitmap(1, 1));
		readonly HScrollBar bar;
		readonly Root root;
		IBackgroundAdornment background;
		IBorderAdornment border;
		bool antialiasing, crosshairs;
		Point mouse = new Point(-1, -1);

		sealed class Root : ChartPart { internal override void Io(ChartArchive a) { } }

		public Chart()
		{
			SetStyle(ControlStyles.OptimizedDoubleBuffer | ControlStyles.AllPaintingInWmPaint | ControlStyles.UserPaint | ControlStyles.ResizeRedraw
				| ControlStyles.StandardClick | ControlStyles.StandardDoubleClick, true);
			BackColor = Color.White;
			root = new Root { C = this };
			Data = new ChartData { C = this };
			Points = new PointsCollection(Data);
			Series = new ChartList<SeriesAttributes>(root);
			Titles = new ChartList<TitleDockable>(root);
			AllSeries = new AllSeriesAttributes { C = this };
			PlotAreaMargin = new PlotMargin { C = this };
			AxisX = new Axis(this, true);
			AxisY = new Axis(this, false);
			AxisY2 = new Axis(this, false);
			bar = new HScrollBar { Dock = DockStyle.Bottom, Visible = false, Maximum = 10000 };
			bar.Scroll += (s, e) =>
			{
				var r = AxisX.Range();
				double w = AxisX.v1 - AxisX.v0, a = r.Item1 + e.NewValue / 10000.0 * (r.Item2 - r.Item1 - w);
				AxisX.SetScrollView(a, a + w);
			};
			Controls.Add(bar);
		}

		public ChartData Data { get; }
		public PointsCollection Points { get; }
		public ChartList<SeriesAttributes> Series { get; }
		public AllSeriesAttributes AllSeries { get; }
		public ChartList<TitleDockable> Titles { get; }
		public Axis AxisX { get; }
		public Axis AxisY { get; }
		public Axis AxisY2 { get; }
		public PlotMargin PlotAreaMargin { get; }
		public ChartPrinter Printer { get; } = new ChartPrinter();
		public HighlightAttributes Highlight { get; } = new HighlightAttributes();
		public LegendBoxAttributes LegendBox { get; } = new LegendBoxAttributes();
		public Pane MainPane { get; } = new Pane();
		public RandomDataAttributes RandomData { get; } = new RandomDataAttributes();
		public ToolBarAttributes ToolBar { get; } = new ToolBarAttributes();
		public View3DAttributes View3D { get; } = new View3DAttributes();
		public bool ContextMenus { get; set; }

		public bool Antialiasing { get { return antialiasing; } set { antialiasing = value; Invalidate(); } }
		// Dotted lines through the mouse position over the plot.
		public bool Crosshairs { get { return crosshairs; } set { crosshairs = value; Invalidate(); } }

		public IBackgroundAdornment Background
		{
			get { return background; }
			set { background = value; if (value != null) value.Host = this; Invalidate(); }
		}

		public IBorderAdornment Border
		{
			get { return border; }
			set { border = value; if (value != null) value.Host = this; Invalidate(); }
		}

		public new event HitTestEventHandler MouseClick, MouseDoubleClick, MouseDown, MouseUp, MouseMove;

		void ISupportInitialize.BeginInit() { }
		void ISupportInitialize.EndInit() { Changed(); }

		// Layout is worked out on every paint and hit test, so this only repaints.
		public void UpdateSizeNow() { Changed(); }

		// Draws the chart, its current scroll view only, into r of any Graphics (a printed page).
		public new void Paint(Graphics g, Rectangle r) { Draw(g, r, false); }
		public new void Paint(Graphics g, Rectangle r, PaintStyles style) { Draw(g, r, false); }

		public void Export(FileFormat format, Stream stream)
		{
			var w = new BinaryWriter(stream, Encoding.UTF8);
			Io(new ChartArchive(w));
			w.Flush();
		}

		public void Import(FileFormat format, Stream stream)
		{
			Io(new ChartArchive(new BinaryReader(stream, Encoding.UTF8)));
			Points.map.Clear();
			Changed();
		}

		void Io(ChartArchive a)
		{
			Color back = BackColor; Font font = Font;
			a.Io(ref back); a.Io(ref font); a.Io(ref antialiasing);
			if (a.Loading) { BackColor = back; Font = font; }
			Data.Io(a); a.Items(Series); AllSeries.Io(a); a.Items(Titles); PlotAreaMargin.Io(a);
			AxisX.Io(a); AxisY.Io(a); AxisY2.Io(a);
			Background = (IBackgroundAdornment)a.Adornment(background);
			Border = (IBorderAdornment)a.Adornment(border);
		}

		internal void Changed()
		{
			if (bar != null) SyncBar();
			Invalidate();
		}

		internal void PointsReset() { Points.map.Clear(); }

		internal void GrowSeries(int n)
		{
			while (Series.Count < n) Series.Add(new SeriesAttributes());
			Changed();
		}

		// Shows the scroll bar while AxisX scrolls through part of its range.
		void SyncBar()
		{
			bool show = AxisX.AutoScroll && !double.IsNaN(AxisX.v0);
			if (show)
			{
				var r = AxisX.Range();
				double w = AxisX.v1 - AxisX.v0, span = r.Item2 - r.Item1 - w;
				show = span > 0;
				if (show)
				{
					int large = Math.Max(1, (int)(10000 * w / (r.Item2 - r.Item1)));
					bar.LargeChange = large;
					bar.SmallChange = Math.Max(1, large / 10);
					bar.Maximum = 10000 + large - 1;
					bar.Value = Math.Max(0, Math.Min(10000, (int)((AxisX.v0 - r.Item1) / span * 10000)));
				}
			}
			if (bar.Visible != show) bar.Visible = show;
		}

		// --- layout ---

		internal sealed class Geometry
		{
			public Rectangle Content, Plot;
			public double X0, X1, Y0, Y1, XStep, YStep;
			public int XBand;
			public readonly List<KeyValuePair<Title, RectangleF>> Titles = new List<KeyValuePair<Title, RectangleF>>();
		}

		Rectangle ScreenRect()
		{
			Rectangle r = ClientRectangle;
			if (bar.Visible) r.Height -= bar.Height;
			return r;
		}

		internal Geometry ScreenLayout() { return Lay(measure, ScreenRect()); }

		Geometry Lay(Graphics g, Rectangle bounds)
		{
			var L = new Geometry();
			Rectangle c = bounds;
			if (border != null) { Rectangle o = c; border.RecalcLayout(AdornmentItem.Default, ref c, ref o, 0); }
			L.Content = c;
			float top = c.Top + 4, bottom = c.Bottom - 4;
			foreach (TitleDockable t in Titles)
			{
				if (string.IsNullOrEmpty(t.Text)) continue;
				float h = g.MeasureString(t.Text, t.Font).Height;
				if (t.Dock == DockArea.Bottom) bottom -= h;
				L.Titles.Add(new KeyValuePair<Title, RectangleF>(t, new RectangleF(c.Left, t.Dock == DockArea.Bottom ? bottom : top, c.Width, h)));
				if (t.Dock != DockArea.Bottom) top += h;
			}
			AxisX.GetScrollView(out L.X0, out L.X1);
			AxisY.GetScrollView(out L.Y0, out L.Y1);
			if (!(L.X1 > L.X0)) L.X1 = L.X0 + 1;
			if (!(L.Y1 > L.Y0)) L.Y1 = L.Y0 + 1;
			L.XStep = StepFor(AxisX, L.X1 - L.X0, c.Width, 80);
			L.YStep = StepFor(AxisY, L.Y1 - L.Y0, c.Height, 40);
			int yBand = 0;
			if (AxisX.Visible)
			{
				Font f = AxisX.Font ?? Font;
				double a = AxisX.LabelAngle * Math.PI / 180;
				foreach (double v in new[] { L.X0, L.X1 })
				{
					SizeF s = g.MeasureString(Label(AxisX, v, L.XStep), f);
					L.XBand = Math.Max(L.XBand, (int)Math.Ceiling(s.Width * Math.Abs(Math.Sin(a)) + s.Height * Math.Abs(Math.Cos(a))) + 6);
				}
				if (!string.IsNullOrEmpty(AxisX.Title.Text))
					L.XBand += AxisX.Title.Separation + (int)Math.Ceiling(g.MeasureString(AxisX.Title.Text, AxisX.Title.Font).Height);
			}
			if (AxisY.Visible)
			{
				foreach (double v in new[] { L.Y0, L.Y1 })
					yBand = Math.Max(yBand, (int)Math.Ceiling(g.MeasureString(Label(AxisY, v, L.YStep), AxisY.Font ?? Font).Width) + 8);
				if (!string.IsNullOrEmpty(AxisY.Title.Text))
					yBand += AxisY.Title.Separation + (int)Math.Ceiling(g.MeasureString(AxisY.Title.Text, AxisY.Title.Font).Height);
			}
			PlotMargin m = PlotAreaMargin;
			int left = c.Left + Math.Max(m.Left, yBand), right = c.Right - Math.Max(m.Right, 12);
			int ptop = (int)top + Math.Max(m.Top, 6), pbottom = (int)bottom - Math.Max(m.Bottom, L.XBand);
			L.Plot = new Rectangle(left, ptop, Math.Max(1, right - left), Math.Max(1, pbottom - ptop));
			return L;
		}

		static double StepFor(Axis axis, double range, int pixels, int spacing)
		{
			double step = axis.Step > 0 ? axis.Step : NiceStep(range * spacing / Math.Max(1, pixels));
			while (range / step > Math.Max(2, pixels / 8)) step *= 2;
			return step;
		}

		internal static double NiceStep(double raw)
		{
			if (!(raw > 0) || double.IsInfinity(raw)) return 1;
			double e = Math.Pow(10, Math.Floor(Math.Log10(raw))), f = raw / e;
			return (f <= 1 ? 1 : f <= 2 ? 2 : f <= 5 ? 5 : 10) * e;
		}

		static string Label(Axis axis, double v, double step)
		{
			int d = axis.LabelsFormat.Decimals;
			if (d < 0)
			{
				string s = step.ToString("0.#########", CultureInfo.InvariantCulture);
				d = s.IndexOf('.') < 0 ? 0 : s.Length - s.IndexOf('.') - 1;
			}
			return v.ToString("N" + d);
		}

		static IEnumerable<double> Ticks(double a, double b, double step)
		{
			double first = Math.Ceiling(a / step - 1e-9) * step;
			for (int k = 0; first + k * step <= b + step * 1e-9; k++) yield return first + k * step;
		}

		// Lowest and highest data value along X (or Y) of the shown points.
		internal Tuple<double, double> DataRange(bool x)
		{
			double lo = double.MaxValue, hi = double.MinValue;
			for (int s = 0; s < Data.n; s++)
				for (int p = 0; p < Data.m; p++)
				{
					double y = Data.Get(false, s, p), v = x ? Data.Get(true, s, p) : y;
					if (double.IsNaN(y)) continue;
					lo = Math.Min(lo, v); hi = Math.Max(hi, v);
				}
			if (lo > hi) return Tuple.Create(0.0, 1.0);
			return lo == hi ? Tuple.Create(lo - 1, hi + 1) : Tuple.Create(lo, hi);
		}

		static float Px(Geometry L, double v)
		{
			return (float)Math.Max(-1e5, Math.Min(1e5, L.Plot.Left + (v - L.X0) * L.Plot.Width / (L.X1 - L.X0)));
		}

		static float Py(Geometry L, double v)
		{
			return (float)Math.Max(-1e5, Math.Min(1e5, L.Plot.Bottom - (v - L.Y0) * L.Plot.Height / (L.Y1 - L.Y0)));
		}

		// --- drawing ---

		protected override void OnPaint(PaintEventArgs e)
		{
			Draw(e.Graphics, ScreenRect(), true);
		}

		void Draw(Graphics g, Rectangle bounds, bool screen)
		{
			GraphicsState state = g.Save();
			g.IntersectClip(bounds);
			g.SmoothingMode = antialiasing ? SmoothingMode.AntiAlias : SmoothingMode.None;
			using (var b = new SolidBrush(BackColor)) g.FillRectangle(b, bounds);
			var gx = new GraphicsEx(g);
			var ai = new AdornmentInfo { clrExternal = Parent?.BackColor ?? Color.White, bNoBack = true, host = this, adornmentBack = background };
			var pi = new PaintInfo { gx = gx, adornmentBack = background, adornmentInfo = ai };
			Rectangle r = bounds;
			if (background != null) { pi.adornment = background; background.Draw(AdornmentItem.Background, gx, ref r, ref ai, ref pi); }
			r = bounds;
			if (border != null) { pi.adornment = border; border.Draw(AdornmentItem.Default, gx, ref r, ref ai, ref pi); }
			gx.Graphics = null;

			Geometry L = Lay(screen ? measure : g, bounds);
			Rectangle p = L.Plot;
			var center = new StringFormat { Alignment = StringAlignment.Center };
			using (var fore = new SolidBrush(ForeColor))
			using (var axisPen = new Pen(Color.Gray))
			using (var grid = new Pen(Color.Gainsboro))
			{
				foreach (var t in L.Titles) g.DrawString(t.Key.Text, t.Key.Font, fore, t.Value, center);

				Region clip = g.Clip;
				g.SetClip(p, CombineMode.Intersect);
				foreach (AxisSection s in AxisX.Sections)
				{
					if (!s.Visible) continue;
					float a = Px(L, Math.Min(s.From, s.To)), b = Px(L, Math.Max(s.From, s.To));
					using (var br = new SolidBrush(s.BackColor)) g.FillRectangle(br, a, p.Top, b - a, p.Height);
					if (!string.IsNullOrEmpty(s.Text)) g.DrawString(s.Text, Font, Brushes.Gray, a + 2, p.Top + 2);
				}
				if (AxisX.Visible) foreach (double v in Ticks(L.X0, L.X1, L.XStep)) g.DrawLine(grid, Px(L, v), p.Top, Px(L, v), p.Bottom);
				if (AxisY.Visible) foreach (double v in Ticks(L.Y0, L.Y1, L.YStep)) g.DrawLine(grid, p.Left, Py(L, v), p.Right, Py(L, v));
				DrawSeries(g, L);
				foreach (CustomGridLine cl in AxisX.CustomGridLines) DrawGridLine(g, L, cl);
				if (screen && crosshairs && p.Contains(mouse))
					using (var pen = new Pen(Color.DimGray) { DashStyle = DashStyle.Dot })
					{
						g.DrawLine(pen, mouse.X, p.Top, mouse.X, p.Bottom);
						g.DrawLine(pen, p.Left, mouse.Y, p.Right, mouse.Y);
					}
				g.Clip = clip;
				g.DrawRectangle(axisPen, p);

				if (AxisX.Visible) DrawXAxis(g, L, fore, axisPen);
				if (AxisY.Visible) DrawYAxis(g, L, fore, axisPen);
			}
			g.Restore(state);
		}

		void DrawXAxis(Graphics g, Geometry L, Brush fore, Pen pen)
		{
			Rectangle p = L.Plot;
			Font f = AxisX.Font ?? Font;
			if (AxisX.MinorStep > 0 && (L.X1 - L.X0) / AxisX.MinorStep < p.Width / 2)
				foreach (double v in Ticks(L.X0, L.X1, AxisX.MinorStep)) g.DrawLine(pen, Px(L, v), p.Bottom, Px(L, v), p.Bottom + 2);
			foreach (double v in Ticks(L.X0, L.X1, L.XStep))
			{
				float x = Px(L, v);
				string s = Label(AxisX, v, L.XStep);
				float w = g.MeasureString(s, f).Width;
				g.DrawLine(pen, x, p.Bottom, x, p.Bottom + 4);
				if (AxisX.LabelAngle == 0) { g.DrawString(s, f, fore, x - w / 2, p.Bottom + 5); continue; }
				GraphicsState st = g.Save();
				g.TranslateTransform(x, p.Bottom + 5);
				g.RotateTransform(-AxisX.LabelAngle);
				g.DrawString(s, f, fore, -w, 0);
				g.Restore(st);
			}
			Title t = AxisX.Title;
			if (string.IsNullOrEmpty(t.Text)) return;
			SizeF ts = g.MeasureString(t.Text, t.Font);
			float tx = t.LineAlignment == StringAlignment.Near ? p.Left : t.LineAlignment == StringAlignment.Far ? p.Right - ts.Width : p.Left + (p.Width - ts.Width) / 2;
			g.DrawString(t.Text, t.Font, fore, tx, p.Bottom + L.XBand - ts.Height);
		}

		void DrawYAxis(Graphics g, Geometry L, Brush fore, Pen pen)
		{
			Rectangle p = L.Plot;
			Font f = AxisY.Font ?? Font;
			foreach (double v in Ticks(L.Y0, L.Y1, L.YStep))
			{
				float y = Py(L, v);
				string s = Label(AxisY, v, L.YStep);
				SizeF sz = g.MeasureString(s, f);
				g.DrawLine(pen, p.Left - 4, y, p.Left, y);
				g.DrawString(s, f, fore, p.Left - 5 - sz.Width, y - sz.Height / 2);
			}
			Title t = AxisY.Title;
			if (string.IsNullOrEmpty(t.Text)) return;
			SizeF ts = g.MeasureString(t.Text, t.Font);
			float ty = t.LineAlignment == StringAlignment.Near ? p.Bottom : t.LineAlignment == StringAlignment.Far ? p.Top + ts.Width : p.Top + (p.Height + ts.Width) / 2;
			GraphicsState st = g.Save();
			g.TranslateTransform(L.Content.Left + 2, ty);
			g.RotateTransform(-90);
			g.DrawString(t.Text, t.Font, fore, 0, 0);
			g.Restore(st);
		}

		// Visible series as lines (Gallery.Lines) and markers; a hidden Y value breaks the line.
		void DrawSeries(Graphics g, Geometry L)
		{
			bool lines = AllSeries.Gallery != Gallery.Scatter;
			var run = new List<PointF>();
			var marks = new List<PointF>();
			for (int s = 0; s < Data.n; s++)
			{
				SeriesAttributes sa = Series[s];
				if (!sa.Visible) continue;
				Color col = sa.Color.IsEmpty ? palette[s % palette.Length] : sa.Color;
				MarkerShape shape = sa.Shape ?? AllSeries.MarkerShape;
				using (var pen = new Pen(col, sa.Line.Width) { DashStyle = sa.Line.Style })
				{
					marks.Clear();
					for (int p = 0; p <= Data.m; p++)
					{
						double x = p < Data.m ? Data.Get(true, s, p) : 0, y = p < Data.m ? Data.Get(false, s, p) : double.NaN;
						bool shown = !double.IsNaN(y) && (In(L, x, x)
							|| lines && (p > 0 && In(L, x, Data.Get(true, s, p - 1)) || p + 1 < Data.m && In(L, x, Data.Get(true, s, p + 1))));
						if (!shown)
						{
							if (lines && run.Count > 1) g.DrawLines(pen, run.ToArray());
							run.Clear();
							continue;
						}
						var pt = new PointF(Px(L, x), Py(L, y));
						run.Add(pt);
						if (shape != MarkerShape.None && p % Math.Max((short)1, sa.MarkerStep) == 0) marks.Add(pt);
					}
				}
				using (var pen = new Pen(col))
				using (var br = new SolidBrush(col))
					foreach (PointF c in marks) Mark(g, pen, br, shape, c, Math.Max(1, (int)sa.MarkerSize));
			}
		}

		static bool In(Geometry L, double a, double b) { return Math.Max(a, b) >= L.X0 && Math.Min(a, b) <= L.X1; }

		static void Mark(Graphics g, Pen pen, Brush b, MarkerShape shape, PointF c, float r)
		{
			switch (shape)
			{
				case MarkerShape.Rect: g.FillRectangle(b, c.X - r, c.Y - r, 2 * r, 2 * r); break;
				case MarkerShape.Cross: g.DrawLine(pen, c.X - r, c.Y, c.X + r, c.Y); g.DrawLine(pen, c.X, c.Y - r, c.X, c.Y + r); break;
				case MarkerShape.X: g.DrawLine(pen, c.X - r, c.Y - r, c.X + r, c.Y + r); g.DrawLine(pen, c.X - r, c.Y + r, c.X + r, c.Y - r); break;
				case MarkerShape.Diamond: g.FillPolygon(b, new[] { new PointF(c.X, c.Y - r), new PointF(c.X + r, c.Y), new PointF(c.X, c.Y + r), new PointF(c.X - r, c.Y) }); break;
				case MarkerShape.Triangle: g.FillPolygon(b, new[] { new PointF(c.X, c.Y - r), new PointF(c.X + r, c.Y + r), new PointF(c.X - r, c.Y + r) }); break;
			}
		}

		void DrawGridLine(Graphics g, Geometry L, CustomGridLine cl)
		{
			Rectangle p = L.Plot;
			float x = Px(L, cl.Value);
			if (x < p.Left || x > p.Right) return;
			if (cl.ShowLine)
				using (var pen = new Pen(cl.Color, Math.Max(1, cl.Width)) { DashStyle = cl.Style, EndCap = cl.EndCap })
					g.DrawLine(pen, x, p.Bottom, x, p.Top);
			if (!cl.ShowText || string.IsNullOrEmpty(cl.Text)) return;
			Font f = cl.Font ?? Font;
			SizeF sz = g.MeasureString(cl.Text, f);
			float tx = cl.LineAlignment == StringAlignment.Near ? x - sz.Width - 2 : cl.LineAlignment == StringAlignment.Far ? x + 2 : x - sz.Width / 2;
			float ty = cl.Alignment == StringAlignment.Far ? p.Top + 2 : cl.Alignment == StringAlignment.Near ? p.Bottom - sz.Height - 2 : p.Top + (p.Height - sz.Height) / 2;
			using (var b = new SolidBrush(cl.TextColor.IsEmpty ? cl.Color : cl.TextColor)) g.DrawString(cl.Text, f, b, tx, ty);
		}

		// --- mouse ---

		HitTestEventArgs Hit(MouseEventArgs e)
		{
			Geometry L = ScreenLayout();
			Rectangle p = L.Plot;
			HitType hit = HitType.Background;
			int hs = -1, hp = -1;
			foreach (var t in L.Titles) if (t.Value.Contains(e.Location)) hit = HitType.Title;
			if (p.Contains(e.Location))
			{
				hit = HitType.ChartArea;
				double best = double.MaxValue;
				for (int s = 0; s < Data.n; s++)
				{
					SeriesAttributes sa = Series[s];
					if (!sa.Visible || (sa.Shape ?? AllSeries.MarkerShape) == MarkerShape.None) continue;
					for (int q = 0; q < Data.m; q++)
					{
						double x = Data.Get(true, s, q), y = Data.Get(false, s, q);
						if (double.IsNaN(y) || !In(L, x, x)) continue;
						double dx = Px(L, x) - e.X, dy = Py(L, y) - e.Y, d = dx * dx + dy * dy, r = sa.MarkerSize + 3;
						if (d <= r * r && d < best) { best = d; hs = s; hp = q; hit = HitType.Point; }
					}
				}
			}
			else if (AxisX.Visible && e.X >= p.Left && e.X <= p.Right && e.Y > p.Bottom && e.Y <= p.Bottom + L.XBand
				|| AxisY.Visible && e.Y >= p.Top && e.Y <= p.Bottom && e.X < p.Left && e.X >= L.Content.Left)
				hit = HitType.Axis;
			return new HitTestEventArgs(e, hit, hs, hp);
		}

		protected override void OnMouseClick(MouseEventArgs e) { base.OnMouseClick(e); MouseClick?.Invoke(this, Hit(e)); }
		protected override void OnMouseDoubleClick(MouseEventArgs e) { base.OnMouseDoubleClick(e); MouseDoubleClick?.Invoke(this, Hit(e)); }
		protected override void OnMouseDown(MouseEventArgs e) { base.OnMouseDown(e); MouseDown?.Invoke(this, Hit(e)); }
		protected override void OnMouseUp(MouseEventArgs e) { base.OnMouseUp(e); MouseUp?.Invoke(this, Hit(e)); }

		protected override void OnMouseMove(MouseEventArgs e)
		{
			base.OnMouseMove(e);
			mouse = e.Location;
			if (crosshairs) Invalidate();
			MouseMove?.Invoke(this, Hit(e));
		}

		protected override void OnMouseLeave(EventArgs e)
		{
			base.OnMouseLeave(e);
			mouse = new Point(-1, -1);
			if (crosshairs) Invalidate();
		}

		// --- adornment host ---

		IFrameAmbient IAdornmentHost.FrameAmbient { get { return this; } }
		void IAdornmentHost.OnAdornmentDirty(bool layout, bool edges) { Invalidate(); }
		void IAdornmentHost.SetElementInfo(AdornmentElement element, ElementColor color) { }

		void IAdornmentHost.DrawElement(IGraphicsEx gx, AdornmentElement element, ref Rectangle r)
		{
			if (gx != null) using (var b = new SolidBrush(BackColor)) gx.FillRectangle(b, r);
		}

		Color IAmbientDisplay.GetElementColor(ElementColor element)
		{
			switch (element)
			{
				case ElementColor.Background: return BackColor;
				case ElementColor.Axis: return Color.Gray;
				case ElementColor.Base: return SystemColors.Control;
				case ElementColor.LightOuter: return SystemColors.ControlLightLight;
				default: return Color.Empty;
			}
		}
	}
}
