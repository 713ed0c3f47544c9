// Paints each adornment onto a bitmap and saves it as a PNG in the folder given (default: current).
using System;
using System.Drawing;
using System.Drawing.Imaging;
using System.IO;
using DravoTec.WinForms;
using DravoTec.WinForms.Adornments;
using DravoTec.WinForms.Internal;

/// <summary>
/// Renders fixed setups of each adornment through Save, which creates, paints and disposes a fresh
/// bitmap and Graphics on each call. Main must set dir before the first Save, since every file path
/// is built from it.
/// </summary>
static class Program
{
	static string dir;

	static void Save(string name, Action<Graphics, Rectangle> paint)
	{
		// Every image is a 160 by 120 canvas cleared to white, and the paint callback gets its
		// full bounds.
		using (Bitmap bmp = new Bitmap(160, 120))
		using (Graphics g = Graphics.FromImage(bmp))
		{
			g.Clear(Color.White);
			paint(g, new Rectangle(0, 0, bmp.Width, bmp.Height));
			bmp.Save(Path.Combine(dir, name + ".png"), ImageFormat.Png);
		}
		Console.WriteLine(name + ".png");
	}

	static void Main(string[] args)
	{
		// Directory.CreateDirectory does nothing when the folder already exists.
		dir = args.Length > 0 ? args[0] : ".";
		Directory.CreateDirectory(dir);

		GradientBackground two = new GradientBackground(GradientType.Horizontal);
		two.ColorFrom = Color.Red;
		two.ColorTo = Color.Blue;
		two.EffectArea = 100;
		Save("gradient", (g, r) => two.Draw(g, r, Color.Empty));

		GradientBackground multi = new GradientBackground(GradientType.Vertical);
		multi.Colors.Add(Color.Red);
		multi.Colors.Add(Color.Yellow);
		multi.Colors.Add(Color.Green);
		Save("gradient-multi", (g, r) => multi.Draw(g, r, Color.Empty));

		Bitmap picture = new Bitmap(40, 30);
		using (Graphics g = Graphics.FromImage(picture))
		{
			g.Clear(Color.Navy);
			g.FillEllipse(Brushes.Orange, 5, 5, 30, 20);
		}
		// One file is written per ImageMode value, named from the lowercased value, such as
		// image-stretch.
		foreach (ImageMode mode in Enum.GetValues(typeof(ImageMode)))
		{
			ImageBackground back = new ImageBackground(picture);
			back.Mode = mode;
			// ImageBackground.Draw uses this colour as both the external and the back colour.
			Save("image-" + mode.ToString().ToLowerInvariant(), (g, r) => back.Draw(g, r, Color.LightGray));
		}

		// Only these four border styles are rendered.
		foreach (SimpleBorderType type in new SimpleBorderType[] { SimpleBorderType.Color, SimpleBorderType.Raised, SimpleBorderType.Sunken, SimpleBorderType.Etched })
			Save("border-" + type.ToString().ToLowerInvariant(), (g, r) => new SimpleBorder(type, Color.SteelBlue).Draw(g, r, Color.Empty));

		Save("edge", (g, r) =>
		{
			// r is the lambda's own copy, so any change DrawEdge makes through ref stays out of
			// Save.
			SimpleBorderCore.DrawEdge(new GraphicsEx(g), ref r, BorderCoreType.RaisedOuter | BorderCoreType.SunkenInner,
				BorderCoreFlag.Rect | BorderCoreFlag.Middle, Color.DarkKhaki, false);
		});

		Save("image-border", (g, r) => new ImageBorder(ImageBorderType.LinearDiagonalDown, Color.DarkRed).Draw(g, r, Color.White));
	}
}
