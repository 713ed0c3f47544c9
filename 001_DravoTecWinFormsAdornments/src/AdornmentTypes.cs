using System;
using System.ComponentModel;
using System.ComponentModel.Design.Serialization;
using System.Drawing;
using System.Globalization;
using System.Threading;

namespace DravoTec.WinForms.Adornments
{
	/// <summary>Direction or shape of a gradient background.</summary>
	public enum GradientType { Horizontal, Vertical, BackwardDiagonal, ForwardDiagonal, Angled, Radial }

	/// <summary>How an image background places its image.</summary>
	public enum ImageMode { Stretch, Clipped, Tile, Center, Watermark }

	/// <summary>Style of a simple border; the single-pixel styles come first.</summary>
	public enum SimpleBorderType { None, Color, Dark, Light, SunkenOuter, SunkenInner, RaisedOuter, RaisedInner, Raised, Etched, Bump, Sunken }

	/// <summary>Predefined image borders. Variants share the resources of their base style (Arch, Solid, Rounded).</summary>
	public enum ImageBorderType
	{
		RoundedShadow, Shadow, Arch, ArchShadow, ArchLine, ArchDouble, Solid, SolidShadow, LinearHorizontal, LinearVertical,
		LinearDiagonalDown, LinearDiagonalUp, SolidLine, SolidDouble, Emboss, Glass, Rounded, RoundedShadowLine, RoundedLine, RoundedDouble
	}

	// Options read from a skin's configuration. RoundedRectStock (or 0x10, square) takes the inner
	// pieces from the stock set; the two bits of 0xC00 make the border colour follow the background.
	[Flags]
	internal enum PainterFlags
	{
		InternalRectObj = 1, InternalRect = 2, InternalRectExtra = 4, InternalLine = 8, ExtractBitmaps = 0x20,
		RoundedRectStock = 0x40, MaskScale = 0x80, MaskExternal = 0x100, BorderColor = 0x200,
		GradientList = 0x1000, AdvancedDib = 0x2000, ExternalCorners = 0x4000
	}

	// A border piece: the low five bits are its slot in the region table (skin slots 0-14 and
	// 23-25, stock slots 15-22, which carry Masked); the higher bits are flags. Top2..Center2 name
	// combined measures. No piece has a zero low byte, which MeasurePart takes for a combined one.
	[Flags]
	internal enum CornerPlacement
	{
		FirstPart = 0, TopMiddle = 0 | TileHorizontal, TopLeft = 1, TopRight = 2, MiddleLeft = 3 | TileVertical,
		MiddleRight = 4 | TileVertical | Right2, BottomLeft = 5 | Bottom2, BottomMiddle = 6 | TileHorizontal, BottomRight = 7,
		VerticalTop = 8, VerticalMiddle = 9, VerticalBottom = 10, HorizontalLeft = 11, HorizontalMiddle = 12, HorizontalRight = 13,
		ExternalTopLeft = 14,
		InnerTopLeft = 15 | Masked, InnerTopRight = 16 | Masked, InnerBottomLeft = 17 | Masked | Bottom2, InnerBottomRight = 18 | Masked,
		ExtraTop = 19 | Masked, ExtraLeft = 20 | Masked, ExtraRight = 21 | Masked | Right2, ExtraBottom = 22 | Masked,
		ExternalTopRight = 23 | Right2, ExternalBottomLeft = 24 | Bottom2, ExternalBottomRight = 25 | Right2 | Bottom2,
		Masked = 0x20, TileHorizontal = 0x40, TileVertical = 0x80,
		Top2 = 0x100, Center2 = 0x200, Right2 = 0x400, Bottom2 = 0x800, Left2 = 0x1000
	}

	[Flags]
	internal enum ColorSource { AnchorLeft = 1, AnchorTop = 2, StretchHorizontal = 4, StretchVertical = 8 }

	// A rectangle anchored to the left/top or to the right/bottom of the area it is laid out in.
	internal struct Segment
	{
		internal ColorSource Flags;
		internal int Left, Top, Right, Bottom;
	}

	[Flags]
	internal enum LayoutFlags { TrackExtent = 1, Interior = 2 }

	// The pieces of one frame and the running state while its edges are painted.
	internal struct EdgeLayout
	{
		internal LayoutFlags Flags;
		internal int Inset, Baseline, TopThickness, BottomThickness, MaxLeftWidth, MaxRightWidth;
		internal Color BackColor, ExternalColor;
		internal CornerPlacement TopLeft, TopEdge, TopRight, BottomLeft, BottomEdge, BottomRight, LeftEdge, RightEdge;
	}

	// One predefined border type: the style whose resources it reads and its shared painter.
	internal struct BorderDescriptor
	{
		internal ImageBorderType imageBorderType;
		internal AdornmentPainter painter;
		internal Mutex mutex;

		internal void SetPainter(AdornmentPainter p)
		{
			painter = p;
			mutex = new Mutex();
		}
	}

	// Designer: writes "new SimpleBorder(type, color)".
	internal sealed class SimpleBorderTypeConverter : ExpandableObjectConverter
	{
		public override bool CanConvertTo(ITypeDescriptorContext context, Type destinationType)
		{
			return destinationType == typeof(InstanceDescriptor) || base.CanConvertTo(context, destinationType);
		}

		public override object ConvertTo(ITypeDescriptorContext context, CultureInfo culture, object value, Type destinationType)
		{
			SimpleBorder b = value as SimpleBorder;
			if (destinationType != typeof(InstanceDescriptor) || b == null)
				return base.ConvertTo(context, culture, value, destinationType);
			return new InstanceDescriptor(typeof(SimpleBorder).GetConstructor(new Type[] { typeof(SimpleBorderType), typeof(Color) }),
				new object[] { b.Type, b.ShouldSerializeColor() ? b.Color : Color.Empty });
		}
	}

	// Designer: writes "new ImageBorder(type, color)".
	internal sealed class ImageBorderConverter : ExpandableObjectConverter
	{
		public override bool CanConvertTo(ITypeDescriptorContext context, Type destinationType)
		{
			return destinationType == typeof(InstanceDescriptor) || base.CanConvertTo(context, destinationType);
		}

		public override object ConvertTo(ITypeDescriptorContext context, CultureInfo culture, object value, Type destinationType)
		{
			ImageBorder b = value as ImageBorder;
			if (destinationType != typeof(InstanceDescriptor) || b == null)
				return base.ConvertTo(context, culture, value, destinationType);
			return new InstanceDescriptor(typeof(ImageBorder).GetConstructor(new Type[] { typeof(ImageBorderType), typeof(Color) }),
				new object[] { b.Type, b.ShouldSerializeColor() ? b.Color : Color.Empty });
		}
	}
}
