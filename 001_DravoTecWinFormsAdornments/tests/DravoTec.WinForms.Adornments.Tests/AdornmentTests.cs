/*
 * Checks the adornment painters (gradient and image backgrounds, simple and image borders) by
 * painting them onto white bitmaps and comparing chosen pixels with expected colours. It also
 * checks that their settings survive a save and load. Paint supplies the bitmap and a full-size
 * rectangle, and Near compares colours within a tolerance. RoundTrip saves one adornment into the
 * in-memory Archive, then switches the archive to loading and reads the same names into a second
 * adornment. Skin writes a settings text and two pictures into a temporary .resources file, builds
 * an ImageBorder from it and deletes the file.
 */
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Drawing.Imaging;
using System.IO;
using System.Resources;
using DravoTec.WinForms;
using DravoTec.WinForms.Adornments;
using DravoTec.WinForms.Internal;
using Xunit;

public class AdornmentTests
{
	// Paints onto a white bitmap of the given size.
	static Bitmap Paint(int w, int h, Action<Graphics, Rectangle> paint)
	{
		Bitmap bmp = new Bitmap(w, h);
		using (Graphics g = Graphics.FromImage(bmp))
		{
			// Untouched pixels stay white (255,255,255), which the tests read as "not painted".
			g.Clear(Color.White);
			// The rectangle starts at 0,0 and covers the whole bitmap, so the pixel coordinates in
			// the tests are also coordinates in the painter's area.
			paint(g, new Rectangle(0, 0, w, h));
		}
		return bmp;
	}

	/// <summary>
	/// Each of R, G and B must lie within tolerance of the expected value; alpha is not compared.
	/// The default of 4 absorbs small differences in blended colours.
	/// </summary>
	static void Near(int r, int g, int b, Color c, int tolerance = 4)
	{
		Assert.True(Math.Abs(c.R - r) <= tolerance && Math.Abs(c.G - g) <= tolerance && Math.Abs(c.B - b) <= tolerance,
			String.Format("expected ({0},{1},{2}), got ({3},{4},{5})", r, g, b, c.R, c.G, c.B));
	}

	// A settings archive kept in memory: saving stores each value, loading gives it back.
	class Archive : IPersistBase
	{
		/// <summary>
		/// Keyed by setting name, so a second save under the same name replaces the first value.
		/// </summary>
		readonly Dictionary<string, object> values = new Dictionary<string, object>();
		internal bool Loading;

		/// <summary>
		/// While saving, the value is recorded and returned unchanged, so the ref overloads leave
		/// their variable as it was. While loading, the stored value comes back, or the caller's
		/// current value if that name was never saved. Every def argument is ignored.
		/// </summary>
		object Get(string name, object value)
		{
			if (!Loading) { values[name] = value; return value; }
			object v;
			return values.TryGetValue(name, out v) ? v : value;
		}
		public object Serialize(string name, Enum value, Enum def) { return Get(name, value); }
		/// <summary>
		/// The cast unboxes, so a name saved from an int must be read back through this int
		/// overload.
		/// </summary>
		public void Serialize(string name, ref int value, int def) { value = (int)Get(name, value); }
		public void Serialize(string name, ref float value, float def) { value = (float)Get(name, value); }
		public void Serialize(string name, ref bool value, bool def) { value = (bool)Get(name, value); }
		public void Serialize(string name, ref Color value) { value = (Color)Get(name, value); }
		public void Serialize(string name, ref Image value) { value = (Image)Get(name, value); }
		public object Serialize(string name, object value, object def, ObjFlags flags) { return Get(name, value); }
	}

	/// <summary>
	/// The order matters: the source writes while Loading is false, then the flag flips so the
	/// target reads the same names. The bool passed to Serialize follows the same order, false for
	/// saving and true for loading.
	/// </summary>
	static void RoundTrip(IPersistable from, IPersistable to)
	{
		Archive a = new Archive();
		from.Serialize(false, a);
		a.Loading = true;
		to.Serialize(true, a);
	}

	// Pieces of a self-defined skin, slot x y w h: the corners (1, 2, 5, 7) 6x6, the rest 4x4.
	const string Corners = "0 0 0 4 4 1 4 0 6 6 2 10 0 6 6 3 16 0 4 4 4 20 0 4 4 5 24 0 6 6 6 30 0 4 4 7 34 0 6 6";
	/// <summary>
	/// All pieces sit side by side in one row. Slot 14 ends at 64 + 4 = 68, the width of the
	/// bitmaps Png makes, and the 6x6 corner pieces match their height of 6.
	/// </summary>
	const string Pieces = "15 15 " + Corners + " 8 40 0 4 4 9 44 0 4 4 10 48 0 4 4 11 52 0 4 4 12 56 0 4 4 13 60 0 4 4 14 64 0 4 4";

	/// <summary>
	/// The picture is a single colour encoded as PNG bytes. Color.Transparent gives a fully clear
	/// picture and Color.White an opaque white one.
	/// </summary>
	static byte[] Png(Color c)
	{
		using (Bitmap bmp = new Bitmap(68, 6))
		using (MemoryStream ms = new MemoryStream())
		{
			using (Graphics g = Graphics.FromImage(bmp))
				g.Clear(c);
			bmp.Save(ms, ImageFormat.Png);
			return ms.ToArray();
		}
	}

	// Writes a skin (its settings in the order LoadConfig reads them, a white mask and a clear border
	// picture) into a .resources file and loads it.
	static ImageBorder Skin(string flags, string inner, string borderRegions, string maskRegions)
	{
		// A fresh name per call keeps tests from sharing a file. The settings text is stored under
		// the file's base name plus ".txt".
		string path = Path.Combine(Path.GetTempPath(), Guid.NewGuid() + ".resources");
		using (ResourceWriter w = new ResourceWriter(path))
		{
			// One value per line. The flags come first, followed by two "Skin" lines. inner is the
			// fifth line, and the border and mask region tables are the last two lines. A flags
			// argument that contains "\n" adds lines of its own.
			w.AddResource(Path.GetFileNameWithoutExtension(path) + ".txt", flags + "\nSkin\nSkin\n0 0 0 0\n" + inner
				+ "\n0 0 0 0\n0 0 0 0\n0 0 0 0\n0\n0 0 0 0\n0\n0 0 0 0\n0 0 0 0\n0\n0 0 0 0\n0\n" + borderRegions + "\n" + maskRegions);
			w.AddResource("ImgBorder.bmp", Png(Color.Transparent));
			w.AddResource("ImgMask.bmp", Png(Color.White));
		}
		// The finally block deletes the file even when the constructor throws. Everything the
		// border needs must therefore be read while it is constructed.
		try { return new ImageBorder(path); }
		finally { File.Delete(path); }
	}

	// The frame of a 40x30 area takes the border colour, red; the middle stays white.
	static void PaintsRedFrame(ImageBorder b)
	{
		// In the 40x30 area, (1,1) lies in a corner piece and (20,28) on the bottom edge. (20,15)
		// is the centre, farther in than the 6 px corners and 4 px edges reach.
		Bitmap bmp = Paint(40, 30, (g, r) => b.Draw(g, r, Color.White));
		Near(255, 0, 0, bmp.GetPixel(1, 1));
		Near(255, 0, 0, bmp.GetPixel(20, 28));
		Near(255, 255, 255, bmp.GetPixel(20, 15));
	}

	[Fact]
	public void GradientPaintsTwoColours()
	{
		GradientBackground gb = new GradientBackground(GradientType.Horizontal);
		gb.ColorFrom = Color.Red;
		gb.ColorTo = Color.Blue;
		gb.EffectArea = 100;
		Bitmap bmp = Paint(100, 20, (g, r) => gb.Draw(g, r, Color.Empty));
		// Red (255,0,0) at x=0 blends to blue at x=99. The midpoint x=50 sits about halfway, at
		// (128,0,127).
		Near(254, 0, 1, bmp.GetPixel(0, 10));
		Near(128, 0, 127, bmp.GetPixel(50, 10));
		Near(4, 0, 251, bmp.GetPixel(99, 10));
	}

	[Fact]
	public void GradientPaintsThreeColoursEvenly()
	{
		// No positions are given, so the three colours are expected to be spread evenly. On a
		// height of 101, row 0 is red, row 50 yellow and row 100 blue.
		GradientBackground gb = new GradientBackground();
		gb.Colors.Add(Color.Red);
		gb.Colors.Add(Color.Yellow);
		gb.Colors.Add(Color.Blue);
		Bitmap bmp = Paint(20, 101, (g, r) => gb.Draw(g, r, Color.Empty));
		// libgdiplus interpolates colour blends coarsely
		Near(255, 0, 0, bmp.GetPixel(10, 0), 32);
		Near(255, 255, 0, bmp.GetPixel(10, 50), 32);
		Near(0, 0, 255, bmp.GetPixel(10, 100), 32);
	}

	[Fact]
	public void GradientWithEmptyPositionsKeepsTheEffectArea()
	{
		GradientBackground gb = new GradientBackground();
		gb.ColorFrom = Color.Black;
		gb.ColorTo = Color.White;
		// Position stays empty. Halfway down at (5,50), the test still expects full white rather
		// than the mid grey that a full-height black-to-white blend would give there.
		Assert.Equal(0, gb.Position.Count);
		Bitmap bmp = Paint(10, 100, (g, r) => gb.Draw(g, r, Color.Empty));
		Near(255, 255, 255, bmp.GetPixel(5, 50));
	}

	/// <summary>
	/// Worked cases on a 40x40 area. Stretch scales the blue quarter to 0-19, so (22,2) is red.
	/// Tile repeats every 10 px, so (22,2) maps to the image's (2,2), which is blue. Clipped draws
	/// the image once at the origin, so (12,12) shows the lime back colour. Center places the image
	/// at 15-24, so (16,16) falls in its blue quarter. Watermark blends 40% image with 60% back
	/// colour: 0.6·lime + 0.4·blue = (0,153,102).
	/// </summary>
	[Theory]
	[InlineData(ImageMode.Stretch, 22, 2, 255, 0, 0)]
	[InlineData(ImageMode.Tile, 22, 2, 0, 0, 255)]
	[InlineData(ImageMode.Clipped, 12, 12, 0, 255, 0)]
	[InlineData(ImageMode.Center, 16, 16, 0, 0, 255)]
	[InlineData(ImageMode.Watermark, 16, 16, 0, 153, 102)]
	public void ImageBackgroundPlacesTheImage(ImageMode mode, int x, int y, int r, int g, int b)
	{
		// 10x10 red with a blue top-left quarter, on a lime back colour
		Bitmap img = new Bitmap(10, 10);
		using (Graphics gi = Graphics.FromImage(img))
		{
			gi.Clear(Color.Red);
			gi.FillRectangle(Brushes.Blue, 0, 0, 5, 5);
		}
		ImageBackground ib = new ImageBackground(img);
		ib.Mode = mode;
		Bitmap bmp = Paint(40, 40, (gr, rc) => ib.Draw(gr, rc, Color.Lime));
		Near(r, g, b, bmp.GetPixel(x, y));
	}

	[Fact]
	public void WatermarkOfALargerImageShowsItsMiddle()
	{
		// 40x40, left half blue, right half red, centred in 20x20: its columns 10-29 show
		Bitmap img = new Bitmap(40, 40);
		using (Graphics gi = Graphics.FromImage(img))
		{
			gi.Clear(Color.Red);
			gi.FillRectangle(Brushes.Blue, 0, 0, 20, 40);
		}
		ImageBackground ib = new ImageBackground(img);
		ib.Mode = ImageMode.Watermark;
		Bitmap bmp = Paint(20, 20, (g, r) => ib.Draw(g, r, Color.White));
		// The same 40/60 blend applies here. x=5 shows image column 15 (blue): 0.6·white +
		// 0.4·blue = (153,153,255). x=15 shows column 25 (red) = (255,153,153).
		Near(153, 153, 255, bmp.GetPixel(5, 10));
		Near(255, 153, 153, bmp.GetPixel(15, 10));
	}

	[Fact]
	public void SimpleBorderPaintsRaisedRings()
	{
		SimpleBorder sb = new SimpleBorder(SimpleBorderType.Raised, Color.FromArgb(200, 100, 0));
		Bitmap bmp = Paint(10, 10, (g, r) => sb.Draw(g, r, Color.Empty));
		// With the colour (200,100,0), the outer ring is lighter on the left and half the colour,
		// (100,50,0), on the right. The inner ring is lighter at the top and three quarters of the
		// colour, (150,75,0), at the bottom. The centre stays white.
		Near(255, 133, 0, bmp.GetPixel(0, 5));
		Near(100, 50, 0, bmp.GetPixel(9, 5));
		Near(228, 114, 0, bmp.GetPixel(5, 1));
		Near(150, 75, 0, bmp.GetPixel(5, 8));
		Near(255, 255, 255, bmp.GetPixel(5, 5));
	}

	// A chart that records whether it was asked to lay out again.
	class Host : IAdornmentHost
	{
		/// <summary>
		/// Holds the layout flag of the most recent OnAdornmentDirty call only.
		/// </summary>
		internal bool Layout;
		public IFrameAmbient FrameAmbient { get { return null; } }
		public void OnAdornmentDirty(bool layout, bool edges) { Layout = layout; }
		public void SetElementInfo(AdornmentElement element, ElementColor color) { }
		public void DrawElement(IGraphicsEx gx, AdornmentElement element, ref Rectangle r) { }
	}

	[Fact]
	public void SimpleBorderInternalOppositeAsksForLayout()
	{
		// A raised internal border reserves four rings, its opposite alone two.
		SimpleBorder sb = new SimpleBorder(SimpleBorderType.Raised);
		Host host = new Host();
		((IAdornment)sb).Host = host;
		sb.InternalOpposite = true;
		// Setting InternalOpposite must reach the host through OnAdornmentDirty with layout true.
		Assert.True(host.Layout);
	}

	[Fact]
	public void SimpleBorderCoreComputesAndDrawsAnEdge()
	{
		Rectangle calc = new Rectangle(0, 0, 10, 10);
		// Outer plus Inner shrinks 10x10 by two pixels on each side, one per ring, to (2,2,6,6).
		SimpleBorderCore.CalcEdge(ref calc, BorderCoreType.Outer | BorderCoreType.Inner, BorderCoreFlag.Rect, true);
		Assert.Equal(new Rectangle(2, 2, 6, 6), calc);

		Rectangle inner = Rectangle.Empty;
		Bitmap bmp = Paint(10, 10, (g, r) =>
		{
			// With Adjust, r comes back as the area inside the single drawn ring, (1,1,8,8).
			// SunkenOuter darkens the left, (150,75,0), and lightens the right. Middle fills the
			// inside with the colour itself.
			SimpleBorderCore.DrawEdge(new GraphicsEx(g), ref r, BorderCoreType.SunkenOuter, BorderCoreFlag.Rect | BorderCoreFlag.Middle | BorderCoreFlag.Adjust, Color.FromArgb(200, 100, 0), false);
			inner = r;
		});
		Assert.Equal(new Rectangle(1, 1, 8, 8), inner);
		Near(150, 75, 0, bmp.GetPixel(0, 5));
		Near(255, 133, 0, bmp.GetPixel(9, 5));
		Near(200, 100, 0, bmp.GetPixel(5, 5));
	}

	[Fact]
	public void ImageBorderPaintsEveryPredefinedType()
	{
		// The default border is painted only to show that it does not throw.
		Paint(40, 30, (g, r) => new ImageBorder().Draw(g, r, Color.White));
		// For every predefined type, red must reach the top-left corner and a point on each of the
		// four edges. The centre and (5,5) must stay white, so no frame reaches 5 px in from the
		// corner.
		foreach (ImageBorderType t in Enum.GetValues(typeof(ImageBorderType)))
		{
			ImageBorder ib = new ImageBorder(t, Color.Red);
			Bitmap bmp = Paint(40, 30, (g, r) => ib.Draw(g, r, Color.White));
			foreach (Point p in new Point[] { new Point(1, 1), new Point(20, 2), new Point(38, 15), new Point(20, 28), new Point(1, 15) })
				Near(255, 0, 0, bmp.GetPixel(p.X, p.Y));
			Near(255, 255, 255, bmp.GetPixel(20, 15));
			Near(255, 255, 255, bmp.GetPixel(5, 5));
		}
	}

	[Fact]
	public void SkinColourOfThreePartsIsOpaque()
	{
		// The flags argument carries two lines here: the flag name, then the colour that the
		// painted frame must show.
		PaintsRedFrame(Skin("BorderColor\n255,0,0", "4 4 4 4", Pieces, "-1"));
	}

	[Fact]
	public void SkinWithoutRegionTablesHasNoPieces()
	{
		ImageBorder b = Skin("0", "4 4 4 4", "-1", "-1");
		// Both region tables are "-1", and the painter reports an empty size for the top-left
		// piece.
		Assert.Equal(Size.Empty, b.GetPainter(Color.Red).GetSize(ContentAlignment.TopLeft));
	}

	[Fact]
	public void StockShapedSkinWithOnlyMaskRegionsPaints()
	{
		ImageBorder b = Skin("RoundedRectStock", "4 4 4 4", "-1", Pieces);
		b.Color = Color.Red;
		PaintsRedFrame(b);
	}

	[Fact]
	public void SkinWithGapsInItsRegionTableExtractsThePieces()
	{
		// The second number, 9, matches the entries that follow (eight from Corners plus slot 14),
		// where Pieces has 15 for its 15 entries. Slots 8 to 13 are left out.
		ImageBorder b = Skin("ExtractBitmaps", "4 4 4 4", "15 9 " + Corners + " 14 64 0 4 4", "-1");
		b.Color = Color.Red;
		PaintsRedFrame(b);
	}

	[Fact]
	public void SkinWithoutInnerBoundsInsetsByItsCorners()
	{
		Rectangle r = new Rectangle(0, 0, 100, 100), outer = r;
		((IAdornment)Skin("0", "0 0 0 0", Pieces, "-1")).RecalcLayout(AdornmentItem.Default, ref r, ref outer, 0);
		Assert.Equal(new Rectangle(6, 6, 88, 88), r);
	}

	[Fact]
	public void GradientSettingsRoundTrip()
	{
		GradientBackground a = new GradientBackground(GradientType.Radial);
		a.Angle = 30;
		a.EffectArea = 50;
		a.Colors.Add(Color.Red);
		GradientBackground b = new GradientBackground();
		RoundTrip(a, b);
		Assert.Equal(GradientType.Radial, b.Type);
		Assert.Equal(30f, b.Angle);
		Assert.Equal(50, b.EffectArea);
		Assert.Equal(Color.Red, b.Colors[0]);
	}

	[Fact]
	public void ImageBackgroundSettingsRoundTrip()
	{
		Bitmap img = new Bitmap(4, 4);
		ImageBackground a = new ImageBackground(img);
		a.Mode = ImageMode.Tile;
		a.BackColor = Color.Lime;
		ImageBackground b = new ImageBackground();
		RoundTrip(a, b);
		Assert.Equal(ImageMode.Tile, b.Mode);
		// The archive keeps object references, so loading hands back the very same Image instance.
		Assert.Same(img, b.Image);
		Assert.Equal(Color.Lime, b.BackColor);
	}

	[Fact]
	public void SimpleBorderSettingsRoundTrip()
	{
		SimpleBorder a = new SimpleBorder(SimpleBorderType.Etched, Color.Red);
		a.InternalOpposite = true;
		// The target starts as a Color border with its default colour and InternalOpposite false,
		// so every asserted value must come from the archive.
		SimpleBorder b = new SimpleBorder(SimpleBorderType.Color);
		RoundTrip(a, b);
		Assert.Equal(SimpleBorderType.Etched, b.Type);
		Assert.Equal(Color.Red, b.Color);
		Assert.True(b.InternalOpposite);
	}

	[Fact]
	public void ImageBorderRebuildsAfterLoading()
	{
		ImageBorder b = new ImageBorder();
		RoundTrip(new ImageBorder(ImageBorderType.LinearDiagonalDown, Color.Blue), b);
		Assert.Equal(ImageBorderType.LinearDiagonalDown, b.Type);
		Bitmap bmp = Paint(20, 20, (g, r) => b.Draw(g, r, Color.White));
		// Only the loaded type and colour can make the left edge at (1,10) blue, because b began
		// as a default border.
		Near(0, 0, 255, bmp.GetPixel(1, 10));
	}
}
