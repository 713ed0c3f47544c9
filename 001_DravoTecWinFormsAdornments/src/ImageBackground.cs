/*
 * Paints a background rectangle with a fill colour and an optional image, in one of five modes:
 * stretch, clipped, tile, center or watermark. Draw first chooses the fill colour. It then places
 * the image using the area stored by RecalcLayout, the scroll offset and the paint-bar flags.
 * Serialize persists the mode, image and colour, and rebuilds the cached pixel format when
 * reading. Dispose releases the held image.
 */
using System;
using System.Drawing;
using System.Drawing.Imaging;
using DravoTec.WinForms.Internal;
using System.Xml.Serialization;

namespace DravoTec.WinForms.Adornments
{
	/// <summary>
	/// Summary description for ImageBackground.
	/// </summary>
	public partial class ImageBackground :
		MarshalByRefObject, IAdornment, IPersistable, IBackgroundAdornment, IDisposable
	{
		#region Default ctor and construction from existing resources
		public ImageBackground()
		{
		}

		/// <summary>
		/// Goes through the Image setter so the pixel format is cached together with the image.
		/// </summary>
		public ImageBackground(string path)
		{
			this.Image = Image.FromFile(path);
		}

		public ImageBackground(System.Drawing.Image image)
		{
			this.Image = image;
		}

		public override string ToString()
		{
			return "Image";
		}
		#endregion

		#region IPersistable Members
		/// <summary>
		/// One call handles both reading and writing. The pixel format is not persisted, so after a
		/// read it is recomputed from the loaded image, as the Image setter does.
		/// </summary>
		void IPersistable.Serialize(bool reading, IPersistBase db)
		{
			this.mode = (ImageMode) db.Serialize("Mode",
				this.mode, ImageMode.Stretch);
			db.Serialize("Image", ref this.image);
			db.Serialize("BackColor", ref this.clrBack);
			if (!reading)
				return;
			this.pixelFormat = (this.image == null)?
				PixelFormat.Undefined: this.image.PixelFormat;
		}
		#endregion

		void IDisposable.Dispose()
		{
			if (this.image != null)
				this.image.Dispose();
		}

		/// <summary>
		/// Returns the part of the image from ptOrigin onward, trimmed so that drawing it at x,y
		/// stays inside rc. Example: size 100x50, origin (30,10), rc.Right 60, x 0 gives
		/// (30,10,70,40), then width 60. If the origin is at or past the image edge, it returns
		/// Empty.
		/// </summary>
		Rectangle GetImageRectangle(Size size, Point ptOrigin, Rectangle rc, int x, int y)
		{
			Rectangle rImage = new Rectangle(ptOrigin.X, ptOrigin.Y,
				size.Width - ptOrigin.X, size.Height - ptOrigin.Y);
			if (rImage.Width <= 0 || rImage.Height <= 0)
				return Rectangle.Empty;

			if (x + rImage.Width > rc.Right)
				rImage.Width = rc.Right-x;
			if (y + rImage.Height > rc.Bottom)
				rImage.Height = rc.Bottom-y;
			return rImage;
		}

		/// <summary>
		/// A non-empty own BackColor wins over the colour passed in.
		/// </summary>
		void DrawBack(IGraphicsEx gx, Rectangle r, Color clr)
		{
			Brush brush = new SolidBrush(
				this.clrBack.IsEmpty? clr: this.clrBack);
			gx.FillRectangle(brush, r);
			brush.Dispose();
		}

		#region IAdornment Members
		AdornmentFlags IAdornment.Draw(AdornmentItem item,
			IGraphicsEx gx, ref Rectangle r, ref AdornmentInfo info, ref PaintInfo paintInfo)
		{
			// Fill colour order: own BackColor (checked in DrawBack), then info.clrBack, then the
			// host's ambient background.
			Color clrBack = info.clrBack;
			if (clrBack.IsEmpty && info.host != null)
				clrBack = ((IAmbientDisplay) info.host.FrameAmbient).
					GetElementColor(ElementColor.Background);
			if (this.image == null)
			{
				DrawBack(gx, r, clrBack);
				return AdornmentFlags.Custom;
			}

			// Target area: the area stored by RecalcLayout, or r. It is shifted back by the scroll
			// offset unless field names are painted. When field names are painted outside the
			// indicator, r is used instead.
			Rectangle rClip = this.rArea.IsEmpty? r: this.rArea;
			Point ptShift = info.ptOffset;
			if ((paintInfo.paintBar & PaintBar.FieldNames) == 0)
				rClip.Offset(-ptShift.X, -ptShift.Y);
			else if ((paintInfo.paintBar & PaintBar.AtIndicator) == 0)
				rClip = r;

			Size szImage = image.Size;
			Rectangle w = default(Rectangle);
			// The back is filled first only for alpha images in stretch and tile, because an
			// opaque image covers it.
			bool hasAlpha = (this.pixelFormat & (PixelFormat.Alpha | PixelFormat.PAlpha)) != 0;
			int x, y;
			ImageMode drawMode = this.mode;
			// Metafiles are drawn stretched in watermark mode.
			if ((drawMode == ImageMode.Watermark) && (this.image is Metafile))
				drawMode = ImageMode.Stretch;

			switch (drawMode)
			{
				case ImageMode.Stretch:
					if (hasAlpha)
						DrawBack(gx, r, clrBack);
					// The clip keeps a shifted or larger rClip from painting outside r.
					Region region = new Region(r);
					gx.Clip = region;
					gx.DrawImage(image, rClip);
					region.Dispose();
					gx.Clip = null;
					return AdornmentFlags.Custom;

				case ImageMode.Clipped:
					DrawBack(gx, r, clrBack);
					// The source starts at the scroll offset, so the image scrolls with the
					// content.
					w = GetImageRectangle(szImage, ptShift, r, r.X, r.Y);
					if (((paintInfo.paintBar & PaintBar.AtIndicator) != 0) &&
						((paintInfo.paintBar & PaintBar.FieldNames) == 0))
						w.Location = r.Location;
					gx.DrawImage(image, r.X, r.Y, w);
					return AdornmentFlags.Custom;

				case ImageMode.Tile:
					if (hasAlpha)
						DrawBack(gx, r, clrBack);
					Point ptOrigin = r.Location;
					if ((paintInfo.paintBar & PaintBar.FieldNames) == 0)
						ptOrigin.Offset(ptShift);
					// The modulo sets the phase of the first tile. Example: for an image 32 high
					// and origin Y 70, w.Y is 6, so the first row draws 26 pixels and later rows
					// start at 0.
					w.Y = ptOrigin.Y % szImage.Height;
					y = r.Top;
					while (y < r.Bottom)
					{
						w.X = ptOrigin.X % szImage.Width;
						w.Height = szImage.Height-w.Y;
						if (y + w.Height > r.Bottom)
							w.Height = r.Bottom-y;
						x = r.Left;
						while (x < r.Right)
						{
							w.Width = szImage.Width-w.X;
							if (x + w.Width > r.Right)
								w.Width = r.Right-x;
							gx.DrawImage(image, x, y, w);
							w.X = 0;
							x += w.Width;
						}
						w.Y = 0;
						y += w.Height;
					}
					return AdornmentFlags.Custom;

				case ImageMode.Center:
				case ImageMode.Watermark:
					DrawBack(gx, r, clrBack);
					// Centres the image in rClip. Example: width 200 and image 80 gives x =
					// rClip.X + 60. An oversized image starts left of r and is trimmed below.
					x = rClip.X + (rClip.Width-szImage.Width)/2;
					y = rClip.Y + (rClip.Height-szImage.Height)/2;
					w = new Rectangle(0, 0, szImage.Width, szImage.Height);
					if (x + w.Width > r.Right)
						w.Width = r.Right-x;
					if (y + w.Height > r.Bottom)
						w.Height = r.Bottom-y;
					// Cuts the overhang from the width and moves the source start so the visible
					// part lines up.
					if (x < r.X)
					{
						w.Width -= r.X-x;
						w.X = r.X-x;
						x = r.X;
					}
					if (y < r.Y)
					{
						w.Height -= r.Y-y;
						w.Y = r.Y-y;
						y = r.Y;
					}
					if (drawMode == ImageMode.Center)
					{
						gx.DrawImage(image, x, y, w);
						return AdornmentFlags.Custom;
					}

					DrawBack(gx, r, clrBack);
					ImageAttributes attrs = new ImageAttributes();
					ColorMatrix cm = new ColorMatrix();
					// Matrix33 scales alpha to 0.4, so the watermark shows at 40% opacity over the
					// fill.
					cm.Matrix33 = 0.4f;
					attrs.SetColorMatrix(cm, ColorMatrixFlag.Default, ColorAdjustType.Bitmap);
					// Draws the source from w.X, w.Y, past the part trimmed above.
					gx.DrawImage(image, new Rectangle(x, y, w.Width, w.Height),
						w.X, w.Y, w.Width, w.Height, GraphicsUnit.Pixel, attrs);
					return AdornmentFlags.Custom;
			}
			return AdornmentFlags.Custom;
		}

		void IAdornment.RecalcLayout(AdornmentItem item, ref Rectangle r, ref Rectangle obstacles, int nParam)
		{
			// The obstacle rectangle becomes the target area for stretch, center and watermark.
			this.rArea = obstacles;
		}

		void IAdornment.GetInternalOffset(IAdornment adornment, DockArea dock, out int nX, out int nY)
		{
			nX = nY = 0;
		}

		AdornmentFlags IAdornment.Flags
		{
			get
			{
				return 0;
			}
		}

		IAdornmentHost IAdornment.Host
		{
			get
			{
				return this.host;
			}
			set
			{
				this.host = value;
			}
		}

		Color IAdornment.Color
		{
			get
			{
				// The colour is fixed, and assigned values are ignored.
				return Color.Transparent;
			}
			set
			{
			}
		}
		#endregion
    }
}
