/*
 * Builds image-based border painters from resource bitmaps and region tables, with an optional
 * built-in stock set of round or square edges. StockBorderAdornment reads its own border and mask
 * strips, may merge a stock BorderImageSet into them, and then re-renders selected parts into
 * separate bitmaps. ImageStrip maps each part's low five bits to a source rectangle and bitmap.
 * BorderPainterBase holds the tint and color state shared by layouts and turns outer bounds and
 * anchored segments into drawing rectangles.
 */
using System;
using System.Drawing;
using System.Drawing.Drawing2D;
using System.Drawing.Imaging;

using DravoTec.WinForms;
using DravoTec.WinForms.Internal;

namespace DravoTec.WinForms.Adornments
{
	internal sealed class StockBorderAdornment : AdornmentPainter, IDisposable
	{
		/// <summary>
		/// Any of these bits in Flags sends the constructor down the stock image path.
		/// </summary>
		private const PainterFlags StockShapeMask = (PainterFlags)0x50;
		private const PainterFlags DefaultLibraries = (PainterFlags)0x3000000;

		internal ImageStrip BorderStrip;
		internal ImageStrip MaskStrip;

		#region Constructors

		private static BorderImageSet roundImages;
		private static BorderImageSet squareImages;

		/// <summary>
		/// BorderStrip and MaskStrip must be set once LoadConfig returns, because both flag
		/// branches below use them.
		/// </summary>
		public StockBorderAdornment(IDataReader factory, IDataReader frmFactory, IDataReader reader, string name, string path, Bitmap bmp)
		{
			this.LoadConfig(reader, name, path);

			if((Flags & PainterFlags.InternalRectObj) != 0)
				Flags |= DefaultLibraries;
			else if((Flags & StockShapeMask) != 0)
			{
				LoadStockImages();
				Flags |= DefaultLibraries;

				// The shared static image sets are reloaded on each stock construction, and the
				// rounded-or-square flag picks one of them.
				BorderImageSet stockImages = (Flags & PainterFlags.RoundedRectStock) != 0 ? roundImages : squareImages;
				BorderStrip.ApplyImageSet(stockImages, false);
				MaskStrip.ApplyImageSet(stockImages, true);
			}

			if((Flags & PainterFlags.ExtractBitmaps) != 0)
			{
				// Renders each index below 26 into its own bitmap without stretching, so every
				// part gets a private bitmap with its region moved to the origin. Indices outside
				// the strip's region table come back as an empty slice, which SetPart skips.
				for(CornerPlacement i = CornerPlacement.FirstPart;(int)i < 26;++i)
				{
					BorderStrip.SetPart(i, false);
					MaskStrip.SetPart(i, false);
				}
				return;
			}

			// Each edge with a non-zero client inset has its middle part widened or heightened for
			// tiling.
			if(ClientBounds.Left != 0)
				this.ScalePart(CornerPlacement.MiddleLeft);
			if(ClientBounds.Right != 0)
				this.ScalePart(CornerPlacement.MiddleRight);
			if(ClientBounds.Top != 0)
				this.ScalePart(CornerPlacement.TopMiddle);
			if(ClientBounds.Bottom != 0)
				this.ScalePart(CornerPlacement.BottomMiddle);
		}

		private void ScalePart(CornerPlacement i)
		{
			// SetPart's result is ignored, so a part with no tile flag is left unchanged.
			BorderStrip.SetPart(i, true);

			if((Flags & PainterFlags.MaskScale) == 0)
				return;

			MaskStrip.SetPart(i, true);
		}

		#endregion

		#region Base Class Member Overrides

		/// <summary>
		/// The border's region table is read before the mask's, so the stream order must match. A
		/// mask without its own table reuses a copy of the border regions, so later SetPart edits
		/// on one strip leave the other's regions unchanged.
		/// </summary>
		protected override void LoadCustomData(IDataReader reader)
		{
			Bitmap res = (Bitmap)reader.ReadResource("ImgBorder.bmp");
			Bitmap mask = (Bitmap)reader.ReadResource("ImgMask.bmp");
			mask.MakeTransparent(Color.Black);
			BorderStrip = ImageStrip.LoadStrip(reader, res);
			if(BorderStrip == null)
				BorderStrip = new ImageStrip();
			MaskStrip = ImageStrip.LoadStrip(reader, mask);
			if(MaskStrip == null)
				MaskStrip = new ImageStrip(BorderStrip, mask);
		}

		private static void LoadStockImages()
		{
			// Both sets come from the same stream in order, Round first, then Square. If Stock.txt
			// does not open, the static sets keep their previous values.
			using(IDataReader reader = new ImageFileReader("Res.", "Stock"))
			{
				if(reader.Open("Stock.txt"))
				{
					roundImages = new BorderImageSet(reader, "Round");
					squareImages = new BorderImageSet(reader, "Square");
					reader.Close();
				}
			}
		}

		#endregion

		#region IDisposable Members

		public override void Dispose()
		{
			// Do not really dispose here
		}

		/// <summary>
		/// Disposing through the interface runs the same override.
		/// </summary>
		void IDisposable.Dispose()
		{
			Dispose();
		}

		#endregion

		public override BorderPainterBase CreateLayout()
		{
			CornerImageAdornment layout = new CornerImageAdornment(this);
			// An empty fill color is not copied, so the layout keeps its own FallbackColor.
			if(this.FillColor.IsEmpty == false)
				layout.FallbackColor = this.FillColor;
			return layout;
		}
	}

	internal sealed class BorderImageSet
	{
		internal Bitmap BorderBitmap;
		internal Bitmap MaskBitmap;
		internal Rectangle[] Regions;

		public BorderImageSet(IDataReader reader, string resName)
		{
			// For resName "Round" this reads ImgBorderRound.bmp and ImgMaskRound.bmp. Black in the
			// mask becomes transparent.
			this.BorderBitmap = (Bitmap)reader.ReadResource(String.Format("ImgBorder{0}.bmp", resName));
			this.MaskBitmap = (Bitmap)reader.ReadResource(String.Format("ImgMask{0}.bmp", resName));
			this.MaskBitmap.MakeTransparent(Color.Black);
			this.Regions = ImageStrip.ReadRegions(reader);
		}
	}

	internal sealed class ImageStrip
	{
		private Rectangle[] regions;
		private Bitmap[] bitmaps;
		private Bitmap bitmap;
		/// <summary>
		/// Bitmap used for Masked parts and for table slots 15 to 22 after stock images are merged.
		/// Otherwise it is the same bitmap as the strip's own.
		/// </summary>
		private Bitmap stockBitmap;

		private ImageStrip(Rectangle[] regions, Bitmap bitmap)
		{
			this.regions = regions;
			this.bitmap = this.stockBitmap = bitmap;
		}

		public ImageStrip()
		{
		}

		public ImageStrip(ImageStrip other, Bitmap bitmap) : this(other.regions == null ? null : (Rectangle[])other.regions.Clone(), bitmap) { }

		/// <summary>
		/// Stream layout is a slot count, or -1 for no table. Then comes the number of listed
		/// entries, and for each entry a slot index followed by x, y, width and height. For
		/// example, count 5 with entries at 1 and 3 leaves slots 0, 2 and 4 empty. Indices must
		/// rise, since slot only moves forward.
		/// </summary>
		public static Rectangle[] ReadRegions(IDataReader reader)
		{
			int count = reader.ReadInt32();
			if(count == -1)
				return null;

			Rectangle[] list = new Rectangle[count];
			int listed = reader.ReadInt32(), slot = 0;

			for(int i = 0;i < listed;++i)
			{
				int next = reader.ReadInt32();
				while(slot < next)
				{
					list[slot] = Rectangle.Empty;
					++slot;
				}

				// C# evaluates arguments left to right, so the four reads fill x, y, width, height
				// in stream order.
				list[slot++] = new Rectangle(reader.ReadInt32(), reader.ReadInt32(), reader.ReadInt32(), reader.ReadInt32());
			}

			return list;
		}

		public static ImageStrip LoadStrip(IDataReader reader, Bitmap bitmap)
		{
			Rectangle[] regions = ReadRegions(reader);
			if(regions == null)
				return null;
			return new ImageStrip(regions, bitmap);
		}

		public bool IsEmpty
		{
			get { return (this.regions == null); }
		}

		public void ApplyImageSet(BorderImageSet stock, bool isMask)
		{
			// The merged table has 23 slots. The strip's own regions fill from slot 0, and the
			// stock regions are written from slot 15, overwriting any own regions there.
			Rectangle[] borders = new Rectangle[23];
			if(this.regions != null)
				Array.Copy(this.regions, 0, borders, 0, this.regions.Length);
			Array.Copy(stock.Regions, 0, borders, 15, stock.Regions.Length);
			this.stockBitmap = (isMask ? stock.MaskBitmap : stock.BorderBitmap);
			this.regions = borders;
		}

		public BitmapSlice this[CornerPlacement part]
		{
			get
			{
				// Only the low five bits index the table. The higher bits carry flags such as
				// Masked and the tile directions.
				int idx = (int)part & 0x1f;
				if(this.regions == null || idx >= this.regions.Length)
					return new BitmapSlice(Rectangle.Empty, null);

				Bitmap bmp;
				// Once SetPart has built per-part bitmaps, they take precedence over the Masked
				// flag.
				if(this.bitmaps != null)
					bmp = this.bitmaps[idx];
				else if((part & CornerPlacement.Masked) != 0)
					bmp = this.stockBitmap;
				else
					bmp = this.bitmap;
				return new BitmapSlice(this.regions[idx], bmp);
			}
		}

		/// <summary>
		/// Copies pixel by pixel and always makes at least one copy. Each pass advances by one
		/// region width or height along the chosen axis until that axis of the destination is
		/// covered.
		/// </summary>
		private void TileBitmap(Bitmap src, Rectangle r, Bitmap dst, bool horizontal)
		{
			int w = r.Width, h = r.Height, left = r.X, top = r.Y;
			int x = 0, y = 0;

			do
			{
				for(int dx = 0;dx < w;dx++)
				for(int dy = 0;dy < h;dy++)
				{
					Color c = src.GetPixel(dx + left, dy + top);
					dst.SetPixel(x + dx, y + dy, c);
				}

				if(horizontal)
					x += w;
				else
					y += h;
			}
			while(horizontal ? x < dst.Width : y < dst.Height);
		}

		public bool SetPart(CornerPlacement part, bool stretch)
		{
			BitmapSlice slice = this[part];

			if(slice.Image == null || slice.Bounds.IsEmpty)
				return true;

			Size sz = slice.Bounds.Size, szSrc = sz;

			if(stretch)
			{
				// The stretched length is rounded up to the next whole multiple of the source size
				// above 200. For example, a 30-pixel-wide part gives 200 + 30 - 20 = 210, which is
				// seven copies.
				int length = 200;
				if((part & CornerPlacement.TileHorizontal) != 0)
					sz.Width = length + szSrc.Width - length % szSrc.Width;
				else if((part & CornerPlacement.TileVertical) != 0)
					sz.Height = length + szSrc.Height - length % szSrc.Height;
				else
					return false;
			}

			Bitmap bmp = new Bitmap(sz.Width, sz.Height);
			// TileBitmap repeats the region until the destination is full; without stretching the
			// destination has the region's own size, so it is copied once.
			this.TileBitmap(slice.Image, slice.Bounds, bmp, (part & CornerPlacement.TileHorizontal) != 0);

			// The per-part bitmap table is built on the first stretched part; indices 15 to 22
			// keep pointing at the stock bitmap, all others at the strip's own bitmap, so parts
			// that were not replaced still resolve to their original source.
			if(this.bitmaps == null)
			{
				this.bitmaps = new Bitmap[this.regions.Length];
				for(int i = 0;i < this.regions.Length;++i)
					this.bitmaps[i] = (i >= 15 && i <= 22) ? this.stockBitmap : this.bitmap;
			}

			int idx = (int)part & 0x1f;
			// The region now covers the whole new bitmap, so later lookups read from its origin.
			this.regions[idx] = new Rectangle(0, 0, sz.Width, sz.Height);
			this.bitmaps[idx] = bmp;

			return true;
		}
	}

	internal struct BitmapSlice
	{
		internal Rectangle Bounds;
		internal Bitmap Image;

		public BitmapSlice(Rectangle rect, Bitmap bmp)
		{
			this.Bounds = rect;
			this.Image = bmp;
		}
	}

	internal abstract class BorderPainterBase : IBorderPainter
	{
		/// <summary>
		/// The color the cached ColorAttributes were built from, so SetTint can tell when they are
		/// stale.
		/// </summary>
		internal Color Tint;
		internal ImageAttributes ColorAttributes;
		internal Color FallbackColor;
		internal IAdornment Adornment;
		internal IFrameAmbient FrameAmbient;
		private AdornmentPainter owner;

		public BorderPainterBase(AdornmentPainter manager)
		{
			this.owner = manager;
		}

		public virtual void ReleaseColorAttributes()
		{
			if(ColorAttributes != null)
			{
				ColorAttributes.Dispose();
				ColorAttributes = null;
			}
		}

		public void SetSimpleBorder(SimpleBorderType simpleBorderType)
		{
			this.Adornment = new SimpleBorder(simpleBorderType);
		}

		public abstract void DrawSide(IGraphicsEx g, CornerPlacement i, ref Rectangle r);
		public abstract void DrawSideRepeated(IGraphicsEx g, CornerPlacement i, ref Rectangle r, int tileMode, bool horizontal);
		public abstract Size MeasurePart(CornerPlacement i);
		public abstract void PaintBorder(ref PaintInfo painter, ref Rectangle contentRect);

		/// <summary>
		/// Trims the width so that the span between the two top corners is a whole multiple of
		/// ClientBounds.Top, and the height likewise by ClientBounds.Left. For example, width 107
		/// with 10-pixel corners leaves 87, and 87 % 20 is 7, giving width 100.
		/// </summary>
		internal void AdjustBounds(ref Rectangle outsideRect, AdornmentPainter manager)
		{
			if(manager.ClientBounds.Top > 0)
				outsideRect.Width -= (outsideRect.Width - this.MeasurePart(CornerPlacement.TopLeft).Width - this.MeasurePart(CornerPlacement.TopRight).Width) % manager.ClientBounds.Top;
			if(manager.ClientBounds.Left > 0)
				outsideRect.Height -= (outsideRect.Height - this.MeasurePart(CornerPlacement.TopLeft).Height - this.MeasurePart(CornerPlacement.BottomLeft).Height) % manager.ClientBounds.Left;
		}

		/// <summary>
		/// Inner's Left and Top are offsets, and its Width and Height act as right and bottom
		/// margins. For example, outer (0,0,100,50) with inner (2,3,4,5) gives (2,3,94,42).
		/// </summary>
		internal Rectangle OffsetBounds(ref Rectangle outer, ref Rectangle inner)
		{
			return new Rectangle(outer.Left + inner.Left, outer.Top + inner.Top,
				outer.Width - inner.Left - inner.Width,
				outer.Height - inner.Top - inner.Height);
		}

		internal Rectangle[] LayoutParts(Segment[] borders, Rectangle outsideRect)
		{
			if(borders == null)
				return null;
			int count = borders.Length;
			if(count == 0)
				return null;

			Rectangle[] borderDraw = new Rectangle[count];
			for(int i = 0;i < count;++i)
			{
				// Anchored left, Left is the offset and Right is the width, or the right margin
				// when stretched. Anchored right, Right is the margin and Left is the width. For
				// example, with outside width 100, Left 5 and Right 8, the part sits at X 87 with
				// width 5.
				if((borders[i].Flags & ColorSource.AnchorLeft) != 0)
				{
					borderDraw[i].X = borders[i].Left + outsideRect.X;

					if((borders[i].Flags & ColorSource.StretchHorizontal) != 0)
						borderDraw[i].Width = outsideRect.Right - borders[i].Right - borderDraw[i].X;
					else
						borderDraw[i].Width = borders[i].Right;
				}
				else
				{
					borderDraw[i].X = outsideRect.Right - borders[i].Right - borders[i].Left;
					borderDraw[i].Width = borders[i].Left;
				}

				// The vertical axis follows the same rules, with Top and Bottom in place of Left
				// and Right.
				if((borders[i].Flags & ColorSource.AnchorTop) != 0)
				{
					borderDraw[i].Y = borders[i].Top + outsideRect.Y;

					if((borders[i].Flags & ColorSource.StretchVertical) != 0)
						borderDraw[i].Height = outsideRect.Bottom - borders[i].Bottom - borderDraw[i].Y;
					else
						borderDraw[i].Height = borders[i].Bottom;
				}
				else
				{
					borderDraw[i].Y = outsideRect.Bottom - borders[i].Bottom - borders[i].Top;
					borderDraw[i].Height = borders[i].Top;
				}
			}
			return borderDraw;
		}

		internal static ImageAttributes CreateTintAttributes(Color trColor)
		{
			ImageAttributes ia = new ImageAttributes();
			ColorMatrix matrix = new ColorMatrix();
			// Each channel is multiplied by the tint component divided by 255, so white leaves the
			// image unchanged. A tint with green 128 and blue 0 roughly halves green and removes
			// blue.
			matrix.Matrix00 = trColor.R / 255F;
			matrix.Matrix11 = trColor.G / 255F;
			matrix.Matrix22 = trColor.B / 255F;
			matrix.Matrix33 = trColor.A / 255F;
			// Tile wrap makes drawing into an area larger than the source repeat the source.
			ia.SetWrapMode(WrapMode.Tile);
			ia.SetColorMatrix(matrix, ColorMatrixFlag.Default, ColorAdjustType.Bitmap);
			return ia;
		}

		internal void SetTint(AdornmentPainter m, Color colorExternal)
		{
			Color color;
			// The external color wins when MaskExternal is set. Next comes the ambient element
			// color, but only while FallbackColor is empty. A null painter always falls back to
			// FallbackColor.
			if(m != null && (m.Flags & PainterFlags.MaskExternal) != 0)
				color = colorExternal;
			else if(m != null && this.FrameAmbient != null && this.FallbackColor.IsEmpty)
				color = ((IAmbientDisplay)this.FrameAmbient).GetElementColor(m.BorderColorSource);
			else
				color = this.FallbackColor;

			// Attributes are rebuilt only when the color changes or none exist, so repeated calls
			// with the same color reuse them.
			if(color != this.Tint && ColorAttributes != null)
			{
				ColorAttributes.Dispose();
				ColorAttributes = null;
			}

			if(ColorAttributes == null)
			{
				this.Tint = color;
				this.ColorAttributes = CreateTintAttributes(color);
			}
		}

		public virtual bool TryAdjustBounds(ref Rectangle outer, bool byDesign, AdornmentPainter m)
		{
			if(byDesign)
				this.AdjustBounds(ref outer, m);
			// A zero inner width returns false, but outer may already have been snapped by
			// AdjustBounds.
			if(m.InnerBounds.Width == 0)
				return false;
			outer = this.OffsetBounds(ref outer, ref m.InnerBounds);
			return true;
		}

		public virtual Color ResolvedColor()
		{
			// Uses the same ambient rule as SetTint, but without the external color and always
			// with the owning painter.
			if(this.FrameAmbient == null || !this.FallbackColor.IsEmpty)
				return this.FallbackColor;
			return ((IAmbientDisplay)this.FrameAmbient).GetElementColor(this.owner.BorderColorSource);
		}

		public virtual void AssignColor(Color value)
		{
			this.FallbackColor = value;
			if(ColorAttributes != null)
				ColorAttributes.Dispose();
			if(this.Adornment != null)
				this.Adornment.Color = value;
			// Clearing the attributes makes the next SetTint rebuild them, because it only builds
			// when none exist.
			ColorAttributes = null;
		}

		#region IBorderPainter Members

		void IBorderPainter.DrawCorner(Graphics g, Point position, ContentAlignment corner)
		{
			CornerPlacement part = this.ToPlacement(corner);
			Rectangle r = new Rectangle(position, this.MeasurePart(part));
			this.DrawSide(new GraphicsEx(g), part, ref r);
		}

		void IBorderPainter.DrawMiddle(Graphics g, Rectangle r, ContentAlignment middle)
		{
			// Only top and bottom centers tile horizontally. Left and right middles tile
			// vertically.
			bool isHorizontal = middle == ContentAlignment.TopCenter || middle == ContentAlignment.BottomCenter;
			this.DrawSideRepeated(new GraphicsEx(g), this.ToPlacement(middle), ref r, 1, isHorizontal);
		}

		Size IBorderPainter.GetSize(ContentAlignment alignment)
		{
			return this.MeasurePart(this.ToPlacement(alignment));
		}

		#endregion

		private CornerPlacement ToPlacement(ContentAlignment alignment)
		{
			switch(alignment)
			{
				case ContentAlignment.TopLeft: return CornerPlacement.TopLeft;
				case ContentAlignment.TopCenter: return CornerPlacement.TopMiddle;
				case ContentAlignment.TopRight: return CornerPlacement.TopRight;
				case ContentAlignment.MiddleLeft: return CornerPlacement.MiddleLeft;
				case ContentAlignment.MiddleRight: return CornerPlacement.MiddleRight;
				case ContentAlignment.BottomLeft: return CornerPlacement.BottomLeft;
				case ContentAlignment.BottomCenter: return CornerPlacement.BottomMiddle;
				case ContentAlignment.BottomRight: return CornerPlacement.BottomRight;
			}
			// MiddleCenter and any other alignment not listed map to the default placement.
			return default(CornerPlacement);
		}
	}
}
