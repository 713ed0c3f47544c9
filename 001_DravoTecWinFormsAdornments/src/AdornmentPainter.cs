/*
 * Holds the layout and colour settings of an abstract adornment painter and fills them from a
 * sectioned data source. LoadConfig opens one section and reads a fixed sequence of flags,
 * strings, rectangles, integers, segment lists and layers. It then lets a subclass read extra data
 * through LoadCustomData and closes the section. ReadFlags opens a section only to read its
 * leading flags. The static helpers decode rectangles as four integers, colours from
 * comma-separated text, and segment lists as a count followed by five integers each.
 */
using System;
using System.Drawing;
using System.Drawing.Drawing2D;

using DravoTec.WinForms.Internal;

namespace DravoTec.WinForms.Adornments {
	abstract internal class AdornmentPainter : IDisposable {
		internal Rectangle ClientBounds;
		internal Rectangle OuterBounds;
		internal Rectangle InnerBounds;
		internal Rectangle MarginBounds;
		internal Rectangle LabelBounds;
		internal Rectangle TitleBounds;
		internal Rectangle ValueBounds;
		internal int Indent;
		internal int Spacing;
		internal string Tooltip;
		internal string Caption;
		internal PainterFlags Flags;
		internal ElementAdornment[] Layers;
		internal Segment[] Segments;
		internal Rectangle BorderBounds;
		internal Rectangle ShadowBounds;
		internal SimpleBorderType BorderType;
		internal Segment[] Stops;
		internal LinearGradientMode GradientMode;
		internal ElementColor GradientElementColor;
		internal Color FillColor;
		internal ElementColor BorderColorSource;

		public abstract void Dispose();

		public abstract BorderPainterBase CreateLayout();

		public AdornmentPainter() {
			// BorderColorSource starts as LightOuter; LoadConfig replaces it only when the
			// BorderColor flag is set and the colour text has no comma.
			BorderColorSource = ElementColor.LightOuter;
		}

		internal static Rectangle ReadRectangle(IDataReader reader) {
			int x = reader.ReadInt32();
			int y = reader.ReadInt32();
			int width = reader.ReadInt32();
			int height = reader.ReadInt32();
			return new Rectangle(x, y, width, height);
		}

		/// <summary>
		/// Three parts are read as red,green,blue with alpha 255, and four parts as
		/// alpha,red,green,blue, so "128,10,20,30" gives alpha 128 and red 10. Null or empty text
		/// yields Transparent, any other part count yields Color.Empty, and a non-numeric part
		/// makes Int32.Parse throw.
		/// </summary>
		internal static Color ParseColor(string text) {
			if (text == null || text.Length == 0)
				return Color.Transparent;
			string[] parts = text.Split(new char[] { ',' });
			// With three parts the colour is opaque.
			int alpha = 255;
			int index = 0;
			if (parts.Length != 3) {
				if (parts.Length != 4)
					return Color.Empty;
				index = 1;
				alpha = Int32.Parse(parts[0]);
			}
			int red = Int32.Parse(parts[index++]);
			int green = Int32.Parse(parts[index++]);
			int blue = Int32.Parse(parts[index++]);
			return Color.FromArgb(alpha, red, green, blue);
		}

		internal static Color ReadColor(IDataReader reader) {
			return ParseColor(reader.ReadString());
		}

		/// <summary>
		/// A count of zero returns null rather than an empty array, so Segments and Stops must be
		/// checked for null.
		/// </summary>
		internal static Segment[] ReadSegments(IDataReader reader) {
			int count = reader.ReadInt32();
			if (count == 0)
				return null;
			Segment[] segments = new Segment[count];
			for (int index = 0; index < count; index++) {
				// Each segment is read as five integers in this order: flags, left, top, right,
				// bottom.
				segments[index].Flags = (ColorSource)reader.ReadInt32();
				segments[index].Left = reader.ReadInt32();
				segments[index].Top = reader.ReadInt32();
				segments[index].Right = reader.ReadInt32();
				segments[index].Bottom = reader.ReadInt32();
			}
			return segments;
		}

		private static Enum ReadEnum(IDataReader reader, Type enumType) {
			string text = reader.ReadString();
			// Matching ignores case, and text that names no member makes Enum.Parse throw.
			return (Enum)Enum.Parse(enumType, text, true);
		}

		protected void LoadConfig(IDataReader reader, string name, string path) {
			if (reader == null)
				return;
			if (path == null)
				path = reader.MakeSectionName(null, name, ".txt", AdornmentResources.Culture);
			if (!reader.Open(path))
				return;

			// The read order from here on is the data format: every value must appear in this
			// sequence, and the optional values appear only when their flag bit is set.
			this.Flags = (PainterFlags)ReadEnum(reader, typeof(PainterFlags));
			if ((this.Flags & PainterFlags.InternalRectObj) != 0)
				this.BorderType = (SimpleBorderType)ReadEnum(reader, typeof(SimpleBorderType));

			if ((this.Flags & PainterFlags.BorderColor) != 0) {
				string colorText = reader.ReadString();
				// Text without a comma is taken as an ElementColor name. Text with a comma is a
				// literal colour stored in FillColor, which leaves BorderColorSource at its
				// default.
				if (colorText.IndexOf(',') == -1)
					this.BorderColorSource = (ElementColor)Enum.Parse(typeof(ElementColor), colorText, true);
				else
					this.FillColor = ParseColor(colorText);
			}

			this.Caption = reader.ReadString();
			this.Tooltip = reader.ReadString();
			this.OuterBounds = ReadRectangle(reader);
			this.InnerBounds = ReadRectangle(reader);
			this.LabelBounds = ReadRectangle(reader);
			this.ClientBounds = ReadRectangle(reader);
			this.ValueBounds = ReadRectangle(reader);
			this.Indent = reader.ReadInt32();
			this.TitleBounds = ReadRectangle(reader);
			this.Spacing = reader.ReadInt32();
			this.BorderBounds = ReadRectangle(reader);
			this.ShadowBounds = ReadRectangle(reader);
			this.Segments = ReadSegments(reader);
			this.MarginBounds = ReadRectangle(reader);

			// A layer count of zero leaves Layers unchanged, which is null for a new painter; each
			// ElementAdornment reads its own data from the reader.
			int layerCount = reader.ReadInt32();
			if (layerCount != 0) {
				this.Layers = new ElementAdornment[layerCount];
				for (int index = 0; index < layerCount; index++)
					this.Layers[index] = new ElementAdornment(reader);
			}

			if ((this.Flags & PainterFlags.GradientList) != 0) {
				this.GradientMode = (LinearGradientMode)ReadEnum(reader, typeof(LinearGradientMode));
				this.GradientElementColor = (ElementColor)ReadEnum(reader, typeof(ElementColor));
				this.Stops = ReadSegments(reader);
			}

			this.LoadCustomData(reader);
			// Closes the section opened by reader.Open(path); it runs only after LoadCustomData, so
			// subclasses read their extra data from the same section.
			reader.Close();
		}

		protected virtual void LoadCustomData(IDataReader reader) {
		}

		/// <summary>
		/// Reads only the flags and skips the border type string when InternalRectObj is set. If
		/// the section cannot be opened it returns 0, and value is left null in every case.
		/// </summary>
		public static PainterFlags ReadFlags(IDataReader reader, string path, out string value) {
			PainterFlags flags = 0;
			value = null;
			if (reader.Open(path)) {
				flags = (PainterFlags)ReadEnum(reader, typeof(PainterFlags));
				if ((flags & PainterFlags.InternalRectObj) != 0)
					reader.ReadString();
				reader.Close();
			}
			return flags;
		}
	}
}
