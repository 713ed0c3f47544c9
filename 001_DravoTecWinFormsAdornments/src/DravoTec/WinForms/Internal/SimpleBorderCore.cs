/*
 * Draws three-dimensional style rectangular edges and shrinks a rectangle by the width they
 * occupy. DrawEdge derives four shades from a base colour through Halftones, then draws the outer
 * and inner one-pixel bands through DrawOuterBorder and DrawInnerBorder. Their colour choices
 * depend on the raised, sunken, dark or light bits in the edge type. Each band is painted by
 * DrawBorderLines and then removed from the working rectangle by CalcEdge, so the inner band lands
 * inside the outer one. Swap draws the inner band first, Middle fills the remaining area, and
 * Adjust writes the shrunk rectangle back to the caller.
 */
using System;
using System.Drawing;

namespace DravoTec.WinForms.Internal {
	public struct SimpleBorderCore {
		/// <summary>
		/// n counts the one-pixel bands selected by wEdge, from 0 to 2. With all Rect bits set, the
		/// rectangle shrinks by n on every side, so 10,10,100,50 with both bands becomes
		/// 12,12,96,46. Otherwise Left and Top move the origin and reduce the size. Right and
		/// Bottom only reduce the size unless bFlat also moves the origin, and a Flat edge skips
		/// Right and Bottom.
		/// </summary>
		public static void CalcEdge(ref Rectangle r, BorderCoreType wEdge, BorderCoreFlag wFlags, bool bFlat) {
			int n = 0;
			if ((wEdge & BorderCoreType.Outer) != 0)
				n++;
			if ((wEdge & BorderCoreType.Inner) != 0)
				n++;

			if ((wFlags & BorderCoreFlag.Rect) == BorderCoreFlag.Rect) {
				r.Inflate(-n, -n);
				return;
			}

			if ((wFlags & BorderCoreFlag.Left) != 0) {
				r.X += n;
				r.Width -= n;
			}
			if ((wFlags & BorderCoreFlag.Top) != 0) {
				r.Y += n;
				r.Height -= n;
			}
			if ((wEdge & BorderCoreType.Flat) != 0)
				return;
			if ((wFlags & BorderCoreFlag.Right) != 0) {
				if (bFlat)
					r.X += n;
				r.Width -= n;
			}
			if ((wFlags & BorderCoreFlag.Bottom) != 0) {
				if (bFlat)
					r.Y += n;
				r.Height -= n;
			}
		}

		internal static void DrawOuterBorder(IGraphicsEx gx, ref Rectangle rect, BorderCoreType edge, BorderCoreFlag flags, Color face, Color dark1, Color dark2, Color light1, Color light2) {
			Color topLeft, bottomRight;
			// A raised outer band uses light1 top-left and dark2 bottom-right, and a sunken one
			// uses dark1 and light1. Otherwise both sides share one colour: dark1, light1 or the
			// face colour.
			if ((edge & BorderCoreType.RaisedOuter) == BorderCoreType.RaisedOuter) {
				topLeft = light1;
				bottomRight = dark2;
			} else if ((edge & BorderCoreType.SunkenOuter) == BorderCoreType.SunkenOuter) {
				topLeft = dark1;
				bottomRight = light1;
			} else {
				if ((edge & BorderCoreType.DarkOuter) == BorderCoreType.DarkOuter)
					topLeft = dark1;
				else if ((edge & BorderCoreType.LightOuter) == BorderCoreType.LightOuter)
					topLeft = light1;
				else
					topLeft = face;
				bottomRight = topLeft;
			}

			if (gx != null)
				DrawBorderLines(gx, rect, topLeft, bottomRight, flags, edge);
			// Removes the outer band from rect so that a following inner band is drawn one pixel
			// further in; when gx is null only the rectangle is adjusted.
			CalcEdge(ref rect, BorderCoreType.Outer, flags, false);
		}

		internal static void DrawInnerBorder(IGraphicsEx gx, ref Rectangle rect, BorderCoreType edge, BorderCoreFlag flags, Color face, Color dark1, Color dark2, Color light1, Color light2) {
			Color topLeft, bottomRight;
			if ((edge & BorderCoreType.RaisedInner) == BorderCoreType.RaisedInner) {
				// A raised inner band uses light2 when the outer band is also raised, so the two
				// bands differ in shade. A sunken inner band uses dark2 top-left and uses light2
				// bottom-right only when the outer band is sunken.
				if ((edge & BorderCoreType.RaisedOuter) == BorderCoreType.RaisedOuter)
					topLeft = light2;
				else
					topLeft = light1;
				bottomRight = dark1;
			} else {
				topLeft = dark2;
				if ((edge & BorderCoreType.SunkenOuter) == BorderCoreType.SunkenOuter)
					bottomRight = light2;
				else
					bottomRight = light1;
			}

			if (gx != null)
				DrawBorderLines(gx, rect, topLeft, bottomRight, flags, edge);
			CalcEdge(ref rect, BorderCoreType.Inner, flags, false);
		}

		public static void DrawEdge(IGraphicsEx gx, ref Rectangle rSrc, BorderCoreType wEdge, BorderCoreFlag wFlags, Color clr, bool bForceSystem) {
			Color dark1, dark2, light1, light2;
			// The four shades are derived from clr once and shared by both bands.
			Halftones(clr, out dark1, out dark2, out light1, out light2);
			Rectangle rect = rSrc;

			// With Swap, the inner band is drawn first. When an outer band is also present, the
			// rectangle is narrowed by one pixel (vertically for Left, otherwise horizontally) and
			// widened back afterwards, before the outer band is drawn.
			if ((wFlags & BorderCoreFlag.Swap) != 0) {
				if ((wEdge & BorderCoreType.Inner) != 0) {
					bool hasOuter = (wEdge & BorderCoreType.Outer) != 0;
					if (hasOuter) {
						if ((wFlags & BorderCoreFlag.Left) != 0)
							rect.Inflate(0, -1);
						else
							rect.Inflate(-1, 0);
					}
					DrawInnerBorder(gx, ref rect, wEdge, wFlags, clr, dark1, dark2, light1, light2);
					if (hasOuter) {
						if ((wFlags & BorderCoreFlag.Left) != 0)
							rect.Inflate(0, 1);
						else
							rect.Inflate(1, 0);
					}
				}
				if ((wEdge & BorderCoreType.Outer) != 0)
					DrawOuterBorder(gx, ref rect, wEdge, wFlags, clr, dark1, dark2, light1, light2);
			} else {
				if ((wEdge & BorderCoreType.Outer) != 0)
					DrawOuterBorder(gx, ref rect, wEdge, wFlags, clr, dark1, dark2, light1, light2);
				if ((wEdge & BorderCoreType.Inner) != 0)
					DrawInnerBorder(gx, ref rect, wEdge, wFlags, clr, dark1, dark2, light1, light2);
			}

			if ((wFlags & BorderCoreFlag.Middle) != 0) {
				// Middle fills whatever area is left inside the bands drawn above.
				Brush brush = new SolidBrush(clr);
				gx.FillRectangle(brush, rect);
				brush.Dispose();
			}

			// rSrc changes only with Adjust; otherwise the caller's rectangle stays as passed.
			if ((wFlags & BorderCoreFlag.Adjust) != 0)
				rSrc = rect;
		}

		internal static void DrawBorderLines(IGraphicsEx gx, Rectangle rect, Color topLeftColor, Color bottomRightColor, BorderCoreFlag flags, BorderCoreType edge) {
			Brush topLeft = new SolidBrush(topLeftColor);
			Brush bottomRight = new SolidBrush(bottomRightColor);
			int left = rect.X;
			int top = rect.Y;
			// right and bottom are the last pixel column and row inside rect, so X 10 with Width
			// 100 gives right 109.
			int right = rect.Right - 1;
			int bottom = rect.Bottom - 1;
			int width = rect.Width - 1;
			int height = rect.Height - 1;
			int swap;

			if ((flags & BorderCoreFlag.Rect) == BorderCoreFlag.Rect) {
				gx.FillRectangle(topLeft, left, top, 1, height);
				gx.FillRectangle(topLeft, left, top, width, 1);
				gx.FillRectangle(bottomRight, right, top, 1, height);
				// The bottom line is one pixel wider than the top line, so it covers the
				// bottom-right corner pixel that the right line, of height minus one, leaves out.
				gx.FillRectangle(bottomRight, left, bottom, width + 1, 1);
			} else {
				if ((flags & BorderCoreFlag.Left) != 0) {
					// Swap moves the top-left coloured line to the opposite side: the right column
					// for Left, and the bottom row for Top.
					if ((flags & BorderCoreFlag.Swap) != 0) {
						swap = left;
						left = right;
						right = swap;
					}
					gx.FillRectangle(topLeft, left, top, 1, height);
				}
				if ((flags & BorderCoreFlag.Top) != 0) {
					if ((flags & BorderCoreFlag.Swap) != 0) {
						swap = top;
						top = bottom;
						bottom = swap;
					}
					gx.FillRectangle(topLeft, left, top, width, 1);
				}
				// Flat edges draw only the left and top lines.
				if ((edge & BorderCoreType.Flat) == 0) {
					if ((flags & BorderCoreFlag.Right) != 0)
						gx.FillRectangle(bottomRight, right, top, 1, height);
					if ((flags & BorderCoreFlag.Bottom) != 0)
						gx.FillRectangle(bottomRight, left, bottom, width + 1, 1);
				}
			}

			topLeft.Dispose();
			bottomRight.Dispose();
		}

		private static void Darken(Color col, out Color dark1, out Color dark2) {
			// Darken adds 1 before scaling, so a channel of 255 gives dark1 192 and dark2 128,
			// while 0 gives 0 for both. The results are opaque whatever the alpha of col.
			int r = col.R + 1, g = col.G + 1, bl = col.B + 1;
			dark1 = Color.FromArgb(r * 3 / 4, g * 3 / 4, bl * 3 / 4);
			dark2 = Color.FromArgb(r / 2, g / 2, bl / 2);
		}

		private static void Lighten(Color col, out Color light1, out Color light2) {
			int r = col.R, g = col.G, bl = col.B;
			// Each channel is raised by a third for light1 and by a seventh for light2, capped at
			// 255. For example, 120 gives 160 and 137, while black stays black.
			light1 = Color.FromArgb(Math.Min(255, r + r / 3), Math.Min(255, g + g / 3), Math.Min(255, bl + bl / 3));
			light2 = Color.FromArgb(Math.Min(255, r + r / 7), Math.Min(255, g + g / 7), Math.Min(255, bl + bl / 7));
		}

		private static void Halftones(Color col, out Color dark1, out Color dark2, out Color light1, out Color light2) {
			Darken(col, out dark1, out dark2);
			Lighten(col, out light1, out light2);
		}
	}
}
