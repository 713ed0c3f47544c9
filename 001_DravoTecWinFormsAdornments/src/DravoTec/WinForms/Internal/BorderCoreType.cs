using System;

namespace DravoTec.WinForms.Internal {
	/// <summary>
	/// Rings and style of an edge: each Outer style is the Outer ring bit plus its own style bit,
	/// each Inner style the Inner ring bit plus its own bit.
	/// </summary>
	[Flags]
	public enum BorderCoreType {
		Outer = 1, Inner = 2, Flat = 4,
		RaisedOuter = Outer | 0x8, SunkenOuter = Outer | 0x10, DarkOuter = Outer | 0x20, LightOuter = Outer | 0x40,
		RaisedInner = Inner | 0x80, SunkenInner = Inner | 0x100
	}

	/// <summary>Sides of an edge to draw, plus drawing options.</summary>
	[Flags]
	public enum BorderCoreFlag {
		Left = 1, Top = 2, Right = 4, Bottom = 8, Rect = Left | Top | Right | Bottom,
		Swap = 0x10, Middle = 0x20, Adjust = 0x40
	}
}
