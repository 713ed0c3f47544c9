/*
 * Holds one adornment element with its placement offsets, read from a data reader, and hands the
 * element to an IAdornmentHost to draw.
 */
using System.Drawing;
using DravoTec.WinForms.Internal;

namespace DravoTec.WinForms.Adornments
{
	internal sealed class ElementAdornment
	{
        internal Rectangle Bounds;
        internal AdornmentElement Element;

        // --- ElementAdornment ------------------------
        public ElementAdornment( IDataReader reader )
        {
			// The element is read before the rectangle, so the reader is consumed in that order.
			Element = (AdornmentElement)reader.ReadElement();
			Bounds = AdornmentPainter.ReadRectangle(reader);
        }
		// --- Render ----------------------------------
		public void Render( IAdornmentHost host )
		{
			Rectangle emptyRect = new Rectangle(0, 0, 0, 0);
			host.DrawElement(null, Element, ref emptyRect);
		}

        public void RenderInto( IAdornmentHost host, IGraphicsEx gr, ref Rectangle rect )
        {
			Rectangle rect2 = rect;
			rect2.X += Bounds.X;
			rect2.Y += Bounds.Y;
			// A non-negative size is absolute, while a negative one shrinks the incoming size; for
			// example, width 100 with Bounds.Width -10 gives 90.
			if (Bounds.Width >= 0)
				rect2.Width = Bounds.Width;
			else
				rect2.Width += Bounds.Width;

			if (Bounds.Height >= 0)
				rect2.Height = Bounds.Height;
			else
				rect2.Height += Bounds.Height;

			host.DrawElement(gr, Element, ref rect2);
        }
	}

}
