using System.Drawing;
using DravoTec.WinForms;

namespace DravoTec.WinForms.Adornments
{
	internal static class AdornmentHelpers
	{
		internal static bool IsVertical(DockArea dock)
		{
			return dock == DockArea.Left || dock == DockArea.Right;
		}

		internal static bool IsHorizontal(DockArea dock)
		{
			return dock == DockArea.Top || dock == DockArea.Bottom;
		}

		/// <summary>
		/// Fills r with the background adornment when one is given, else with the colour.
		/// </summary>
		internal static void FillBackground(ref PaintInfo pi, ref Rectangle r, IAdornment back, Color color)
		{
			if (back != null)
			{
				AdornmentInfo ai = pi.adornmentInfo;
				ai.clrBack = color;
				Rectangle rc = r;
				back.Draw(AdornmentItem.Background, pi.gx, ref rc, ref ai, ref pi);
				return;
			}
			using (Brush brush = new SolidBrush(color))
				pi.gx.FillRectangle(brush, r);
		}

		/// <summary>
		/// Reads the skin's settings from the resource folder named in its border.txt instead.
		/// </summary>
		internal static IDataReader WrapReader(IDataReader reader, string folder)
		{
			return new ImageFileReader("Res.", folder);
		}
	}
}
