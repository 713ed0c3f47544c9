// Stand-in for the DravoTec.WinForms chart core (not available): the contract between the chart and
// its adornments (backgrounds and borders), the graphics wrapper they paint through, and the
// persistence interfaces used by the chart's Export/Import. Only members the callers use.
using System;
using System.ComponentModel;
using System.ComponentModel.Design.Serialization;
using System.Drawing;
using System.Drawing.Drawing2D;
using System.Drawing.Imaging;
using System.Globalization;

namespace DravoTec.WinForms
{
	public enum DockArea { Left, Top, Right, Bottom }

	public enum DockBorder { None, Rectangular, Internal }

	// Which part of an adornment the host asks to draw or lay out.
	public enum AdornmentItem { Default, Margins, Internal, Background }

	[Flags]
	public enum AdornmentFlags
	{
		Handled = 1, Custom = 2, adNoAdjustNeeded = 4, adBorder = 8, adSinglePixel = 0x10,
		CoveringItem = 0x20, ContentsOnToItsBounds = 0x40, ResetOnClip = 0x80, IgnorePartialReset = 0x100
	}

	// FieldNames clear: shift by the scroll offset; AtIndicator clear: use the paint rect.
	[Flags]
	public enum PaintBar { FieldNames = 1, AtIndicator = 2, DockBackground = 4, BufferedPaint = 0x100 }

	public enum AdornmentElement { Background }

	public enum ElementColor { None, Base, Background, Axis, LightOuter }

	public enum SmoothFlags { None, AntiAlias }

	public interface IAmbientDisplay
	{
		Color GetElementColor(ElementColor element);
	}

	public interface IFrameAmbient : IAmbientDisplay { }

	public interface IAdornmentHost
	{
		IFrameAmbient FrameAmbient { get; }
		void OnAdornmentDirty(bool layout, bool edges);
		void SetElementInfo(AdornmentElement element, ElementColor color);
		void DrawElement(IGraphicsEx gx, AdornmentElement element, ref Rectangle r);
	}

	public interface IAdornment : IDisposable
	{
		AdornmentFlags Draw(AdornmentItem item, IGraphicsEx gx, ref Rectangle r, ref AdornmentInfo ai, ref PaintInfo pi);
		void RecalcLayout(AdornmentItem item, ref Rectangle r, ref Rectangle rLayout, int nParam);
		void GetInternalOffset(IAdornment adornment, DockArea dock, out int before, out int after);
		AdornmentFlags Flags { get; }
		IAdornmentHost Host { get; set; }
		Color Color { get; set; }
	}

	public interface IBackgroundAdornment : IAdornment
	{
		void Draw(Graphics g, Rectangle r, Color clrExternal);
	}

	public interface IBorderAdornment : IAdornment
	{
		void Draw(Graphics g, Rectangle r, Color clrExternal);
	}

	public struct AdornmentInfo
	{
		public Color clrExternal, clrBack;
		public bool bNoBack, bNoAdornment;
		public int nParam;
		public IAdornment adornmentOutside, adornmentBack;
		public DockBorder dockBorder;
		public Point ptOffset;
		public IAdornmentHost host;
		public Rectangle rBack;
	}

	public struct PaintInfo
	{
		public IAdornment adornment, adornmentBack;
		public IGraphicsEx gx;
		public PaintBar paintBar;
		public AdornmentInfo adornmentInfo;
	}

	public interface IGraphicsEx
	{
		void DrawImage(Image img, Rectangle dst, int sx, int sy, int sw, int sh, GraphicsUnit unit, ImageAttributes attr);
		void DrawImage(Image img, RectangleF dst);
		void DrawImage(Image img, int x, int y, Rectangle src);
		void DrawImage(Image img, int x, int y);
		void FillRectangle(Brush b, Rectangle r);
		void FillRectangle(Brush b, int x, int y, int w, int h);
		void FillRectangles(Brush b, Rectangle[] rs);
		Region Clip { set; }
		SmoothFlags Smooth { get; set; }
	}

	// Wraps a Graphics; Dispose disposes the wrapped Graphics.
	public class GraphicsEx : IGraphicsEx, IDisposable
	{
		public Graphics Graphics;

		public GraphicsEx(Graphics g) { Graphics = g; }

		// libgdiplus scales a source rectangle only in the three-point form, and with a tiling
		// wrap mode it paints past the destination, hence the clip.
		public void DrawImage(Image img, Rectangle dst, int sx, int sy, int sw, int sh, GraphicsUnit unit, ImageAttributes attr)
		{
			Point[] pts = { dst.Location, new Point(dst.Right, dst.Top), new Point(dst.Left, dst.Bottom) };
			GraphicsState state = Graphics.Save();
			Graphics.IntersectClip(dst);
			Graphics.DrawImage(img, pts, new Rectangle(sx, sy, sw, sh), unit, attr);
			Graphics.Restore(state);
		}
		public void DrawImage(Image img, RectangleF dst) { Graphics.DrawImage(img, dst); }
		public void DrawImage(Image img, int x, int y, Rectangle src)
		{
			DrawImage(img, new Rectangle(x, y, src.Width, src.Height), src.X, src.Y, src.Width, src.Height, GraphicsUnit.Pixel, null);
		}
		public void DrawImage(Image img, int x, int y) { Graphics.DrawImage(img, new Rectangle(x, y, img.Width, img.Height)); }
		public void FillRectangle(Brush b, Rectangle r) { Graphics.FillRectangle(b, r); }
		public void FillRectangle(Brush b, int x, int y, int w, int h) { Graphics.FillRectangle(b, x, y, w, h); }
		public void FillRectangles(Brush b, Rectangle[] rs) { if (rs.Length > 0) Graphics.FillRectangles(b, rs); }

		public Region Clip
		{
			set { if (value == null) Graphics.ResetClip(); else Graphics.Clip = value; }
		}

		public SmoothFlags Smooth
		{
			get { return Graphics.SmoothingMode == SmoothingMode.AntiAlias ? SmoothFlags.AntiAlias : SmoothFlags.None; }
			set { Graphics.SmoothingMode = value == SmoothFlags.AntiAlias ? SmoothingMode.AntiAlias : SmoothingMode.None; }
		}

		public void Dispose()
		{
			if (Graphics != null) Graphics.Dispose();
			Graphics = null;
		}
	}
}

namespace DravoTec.WinForms.Internal
{
	[Flags]
	public enum ObjFlags { Object = 1, CreateIfNotExists = 2 }

	// A key/value settings archive; each call saves or loads one value, depending on the archive.
	public interface IPersistBase
	{
		object Serialize(string name, Enum value, Enum def);
		void Serialize(string name, ref int value, int def);
		void Serialize(string name, ref float value, float def);
		void Serialize(string name, ref bool value, bool def);
		void Serialize(string name, ref Color value);
		void Serialize(string name, ref Image value);
		object Serialize(string name, object value, object def, ObjFlags flags);
	}

	public interface IPersistable
	{
		// load is true when the archive is being read back.
		void Serialize(bool load, IPersistBase pb);
	}

	public interface IBorderPainter
	{
		void DrawCorner(Graphics g, Point pt, ContentAlignment corner);
		void DrawMiddle(Graphics g, Rectangle r, ContentAlignment side);
		Size GetSize(ContentAlignment part);
	}

	// Lets the designer write "new X()" followed by property sets.
	public class InstanceDescriptorConverter : TypeConverter
	{
		public override bool CanConvertTo(ITypeDescriptorContext context, Type destinationType)
		{
			return destinationType == typeof(InstanceDescriptor) || base.CanConvertTo(context, destinationType);
		}

		public override object ConvertTo(ITypeDescriptorContext context, CultureInfo culture, object value, Type destinationType)
		{
			if (destinationType == typeof(InstanceDescriptor) && value != null)
				return new InstanceDescriptor(value.GetType().GetConstructor(Type.EmptyTypes), null, false);
			return base.ConvertTo(context, culture, value, destinationType);
		}
	}

	public class EldevexDescriptionAttribute : DescriptionAttribute
	{
		public EldevexDescriptionAttribute(string key) : base(key) { }
	}

	public class SfxDescriptionAttribute : DescriptionAttribute
	{
		public SfxDescriptionAttribute(string key) : base(key) { }
	}
}
