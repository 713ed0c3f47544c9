/*
 * Paints a border from slices of two image strips. Each piece draws its mask slice through the
 * painter's color attributes, then draws the matching image slice untinted on top when that slice
 * has a bitmap. DrawSideRepeated stretches or tiles the sides, and PaintBorder stamps the four
 * outer corners at natural size through a tint built from the external color. MeasurePart reports
 * piece sizes, which TryAdjustBounds uses to shrink a rectangle to the area inside the border. The
 * strips and flags are copied from the owning StockBorderAdornment when the painter is built.
 */
using System;
using System.Drawing;
using System.Drawing.Imaging;
using DravoTec.WinForms.Internal;

namespace DravoTec.WinForms.Adornments
{
	internal sealed class CornerImageAdornment : BorderPainterBase
	{
		#region Data members
		// private & internal ----------------------------
		internal ImageStrip ImageSource;
		/// <summary>
		/// Drawn through ColorAttributes before any image slice, and used to measure when
		/// ImageSource is empty or a slice has no bitmap.
		/// </summary>
		internal ImageStrip MaskSource;
		internal PainterFlags Flags;

		private StockBorderAdornment owner;
		#endregion

		#region -- constructor --------------------------
		public CornerImageAdornment( StockBorderAdornment adornment )
			: base( adornment )
		{
			owner = adornment;
			ImageSource = owner.BorderStrip;
			MaskSource = owner.MaskStrip;
			Flags = owner.Flags;

			if ((Flags & PainterFlags.InternalRectObj) != 0)
				SetSimpleBorder(owner.BorderType);
		}
		#endregion

		#region -- DrawSide ------------------------------
		override public void DrawSide( IGraphicsEx gr, CornerPlacement part, ref Rectangle r )
		{
			BitmapSlice image = ImageSource[ part ];
			BitmapSlice mask = MaskSource[ part ];
			// The mask goes first so the image slice, when present, lands on top of it, and both
			// are scaled to fill r.
			gr.DrawImage( mask.Image, r, mask.Bounds.X, mask.Bounds.Y, mask.Bounds.Width, mask.Bounds.Height,
				GraphicsUnit.Pixel, ColorAttributes );
			if ( image.Image != null )
				gr.DrawImage( image.Image, r, image.Bounds.X, image.Bounds.Y, image.Bounds.Width, image.Bounds.Height,
					GraphicsUnit.Pixel, null );
		}
		#endregion

		#region -- DrawSideRepeated ----------------------
		override public void DrawSideRepeated( IGraphicsEx gr, CornerPlacement part, ref Rectangle r, int tileMode, bool horizontal )
		{
			BitmapSlice image = ImageSource[ part ];
			BitmapSlice mask = MaskSource[ part ];
			Rectangle imageRect = image.Bounds, maskRect = mask.Bounds;
			int maskX, maskY, maskWidth, maskHeight, imageX, imageY, imageWidth, imageHeight;

			maskX = maskRect.X;
			maskY = maskRect.Y;
			maskWidth = maskRect.Width;
			maskHeight = maskRect.Height;
			imageX = imageRect.X;
			imageY = imageRect.Y;
			imageWidth = imageRect.Width;
			imageHeight = imageRect.Height;

			bool tileMask = false;
			// The mask is tiled only when MaskScale is set and a tile mode is requested. Otherwise
			// it is stretched at once, trimming one source pixel from each end along the side
			// (columns when horizontal, rows when vertical), so a 12-pixel-wide mask contributes
			// columns 1 to 10.
			if ( (Flags & PainterFlags.MaskScale) != 0 && tileMode != 0 )
				tileMask = true;
			else if ( horizontal )
				gr.DrawImage( mask.Image, r, maskX + 1, maskY, maskWidth - 2, maskHeight,
					GraphicsUnit.Pixel, ColorAttributes );
			else
				gr.DrawImage( mask.Image, r, maskX, maskY + 1, maskWidth, maskHeight - 2,
					GraphicsUnit.Pixel, ColorAttributes );

			// With tile mode zero the image gets the same one-pixel end trim as the mask.
			if ( tileMode == 0 )
			{	// Stretch the image over the whole side
				if ( image.Image == null )
					return;
				if ( horizontal )
					gr.DrawImage( image.Image, r, imageX + 1, imageY, imageWidth - 2, imageHeight,
						GraphicsUnit.Pixel, null );
				else
					gr.DrawImage( image.Image, r, imageX, imageY + 1, imageWidth, imageHeight - 2,
						GraphicsUnit.Pixel, null );
				return;
			}

			// dest starts at the mask size when the mask is tiled, otherwise at the image size,
			// and its leading edge walks along r.
			int x = r.Left, y = r.Top, limit;
			Rectangle dest = tileMask ? new Rectangle( x, y, maskWidth, maskHeight )
				: new Rectangle( x, y, imageRect.Width, imageRect.Height );
			if ( horizontal )
			{
				if ( tileMask )
				{
					limit = r.Right - maskWidth;
					// Whole tiles are drawn while one more still fits. For example, r spanning 0
					// to 25 with a 10-pixel tile draws at 0 and 10, leaving x at 20.
					while ( x <= limit )
					{
						gr.DrawImage( mask.Image, dest, maskX, maskY, maskWidth, maskHeight,
							GraphicsUnit.Pixel, ColorAttributes );
						dest.X += maskWidth;
						x += maskWidth;
					}
					// The leftover is cropped, not scaled: only the first dest.Width source
					// columns are copied, so the 5-pixel remainder above shows the slice's
					// leftmost 5 columns.
					if ( x < r.Right )
					{
						dest.Width = r.Right - x;
						gr.DrawImage( mask.Image, dest, maskX, maskY, dest.Width, maskHeight,
							GraphicsUnit.Pixel, ColorAttributes );
					}
					// Resets so the image tiles restart from the side's start, over the mask just
					// drawn.
					x = r.Left;
					dest = new Rectangle( x, y, imageRect.Width, imageRect.Height );
				}
				if ( image.Image == null )
					return;
				limit = r.Right - imageWidth;
				while ( x <= limit )
				{
					gr.DrawImage( image.Image, dest, imageX, imageY, imageWidth, imageHeight,
						GraphicsUnit.Pixel, null );
					dest.X += imageWidth;
					x += imageWidth;
				}
				if ( x < r.Right )
				{
					dest.Width = r.Right - x;
					gr.DrawImage( image.Image, dest, imageX, imageY, dest.Width, imageHeight,
						GraphicsUnit.Pixel, null );
				}
			}
			else
			{
				if ( tileMask )
				{
					// Same scheme along the vertical axis, with the last tile cropped to its top
					// rows.
					limit = r.Bottom - maskHeight;
					while ( y <= limit )
					{
						gr.DrawImage( mask.Image, dest, maskX, maskY, maskWidth, maskHeight,
							GraphicsUnit.Pixel, ColorAttributes );
						dest.Y += maskHeight;
						y += maskHeight;
					}
					if ( y < r.Bottom )
					{
						dest.Height = r.Bottom - y;
						gr.DrawImage( mask.Image, dest, maskX, maskY, maskWidth, dest.Height,
							GraphicsUnit.Pixel, ColorAttributes );
					}
					y = r.Top;
					dest = new Rectangle( x, y, imageRect.Width, imageRect.Height );
				}
				if ( image.Image == null )
					return;
				limit = r.Bottom - imageHeight;
				while ( y <= limit )
				{
					gr.DrawImage( image.Image, dest, imageRect.X, imageRect.Y, imageRect.Width, imageRect.Height,
						GraphicsUnit.Pixel, null );
					dest.Y += imageHeight;
					y += imageHeight;
				}
				if ( y < r.Bottom )
				{
					dest.Height = r.Bottom - y;
					gr.DrawImage( image.Image, dest, imageRect.X, imageRect.Y, imageWidth, dest.Height,
						GraphicsUnit.Pixel, null );
				}
			}
		}
		#endregion

		#region -- DrawCorner ----------------------------
		private void DrawCorner( IGraphicsEx gr, CornerPlacement part, Point point, ImageAttributes imageAttr )
		{
			BitmapSlice mask = MaskSource[ part ];
			Rectangle rect = mask.Bounds;
			// Right and bottom corners are anchored by their far edge, so the slice ends exactly
			// on the given point and is never scaled. For example, a 6x8 slice placed at (r.Right,
			// r.Bottom) is drawn from (r.Right-6, r.Bottom-8).
			if ( (part & CornerPlacement.Right2) != 0 )
				point.X -= rect.Width;
			if ( (part & CornerPlacement.Bottom2) != 0 )
				point.Y -= rect.Height;
			Rectangle r = new Rectangle( point, rect.Size );
			gr.DrawImage( mask.Image, r, rect.X, rect.Y, rect.Width, rect.Height, GraphicsUnit.Pixel, imageAttr );
		}
		#endregion

		#region -- PaintBorder ---------------------------
		override public void PaintBorder( ref PaintInfo pi, ref Rectangle r )
		{
			// One tint built from the external color serves all four corners and is disposed once
			// they are drawn.
			ImageAttributes imageAttr = BorderPainterBase.CreateTintAttributes( pi.adornmentInfo.clrExternal );
			IGraphicsEx gr = pi.gx;
			// Corners are placed relative to (0,0) and to r's right and bottom edges, not r's left
			// and top.
			DrawCorner( gr, CornerPlacement.ExternalTopLeft, new Point( 0, 0 ), imageAttr );
			DrawCorner( gr, CornerPlacement.ExternalTopRight, new Point( r.Right, 0 ), imageAttr );
			DrawCorner( gr, CornerPlacement.ExternalBottomLeft, new Point( 0, r.Bottom ), imageAttr );
			DrawCorner( gr, CornerPlacement.ExternalBottomRight, new Point( r.Right, r.Bottom ), imageAttr );
			imageAttr.Dispose();
		}
		#endregion

		#region -- TryAdjustBounds -----------------------
		override public bool TryAdjustBounds( ref Rectangle rect, bool calcSize, AdornmentPainter caller )
		{
			// If the base class already handled the bounds, its result stands. Otherwise rect is
			// shrunk by the border thickness and the call always reports success.
			if ( base.TryAdjustBounds( ref rect, calcSize, caller ) )
				return true;

			Size top = MeasurePart( CornerPlacement.Top2 ), bottom = MeasurePart( CornerPlacement.Bottom2 ),
				left = MeasurePart( CornerPlacement.Left2 ), right = MeasurePart( CornerPlacement.Right2 );
			// Example: top 4, bottom 6, left 3 and right 5 turn (0,0,100,50) into (3,4,92,40).
			rect.Y += top.Height;
			rect.Height -= top.Height + bottom.Height;
			rect.X += left.Width;
			rect.Width -= left.Width + right.Width;

			return true;
		}
		#endregion

		#region -- MeasurePart ---------------------------
		override public Size MeasurePart( CornerPlacement part )
		{
			ImageStrip strip;
			// Sizes come from the image strip unless it is empty, so mask-only borders still
			// measure.
			if ( ImageSource.IsEmpty )
				strip = MaskSource;
			else
				strip = ImageSource;

			// A piece has its slot or a tile bit in the low byte; a combined measure has neither.
			if ( ((int)part & 0xff) != 0 )
			{
				BitmapSlice slice = strip[ part ];
				// A missing bitmap in the image slice falls back to the mask slice's size.
				if ( slice.Image == null )
					return MaskSource[ part ].Bounds.Size;
				return slice.Bounds.Size;
			}

			CornerPlacement first, second;
			// A combined measure takes the larger of the two corner pieces on that edge, in each
			// dimension. The > Center2 test only splits the enum values into two groups, and any
			// value not matched measures as zero.
			if ( part > CornerPlacement.Center2 )
			{
				if ( part == CornerPlacement.Bottom2 )
				{
					first = CornerPlacement.BottomLeft;
					second = CornerPlacement.BottomRight;
				}
				else if ( part == CornerPlacement.Left2 )
				{
					first = CornerPlacement.TopLeft;
					second = CornerPlacement.BottomLeft;
				}
				else if ( part == CornerPlacement.Right2 )
				{
					first = CornerPlacement.TopRight;
					second = CornerPlacement.BottomRight;
				}
				else
					return new Size( 0, 0 );
			}
			else if ( part == CornerPlacement.Top2 )
			{
				first = CornerPlacement.TopLeft;
				second = CornerPlacement.TopRight;
			}
			else if ( part == CornerPlacement.Center2 )
			{
				first = CornerPlacement.MiddleLeft;
				second = CornerPlacement.MiddleRight;
			}
			else
				return new Size( 0, 0 );

			Size firstSize = strip[ first ].Bounds.Size;
			Size secondSize = strip[ second ].Bounds.Size;
			// For example, TopLeft 4x5 and TopRight 6x3 give Top2 a size of 6x5.
			return new Size(Math.Max(firstSize.Width, secondSize.Width), Math.Max(firstSize.Height, secondSize.Height));
		}
		#endregion
	}
}
