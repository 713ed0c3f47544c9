using System;
using System.Collections;
using System.Collections.Generic;
using System.Drawing;
using System.Globalization;
using System.IO;
using System.Resources;
using System.Text;

namespace DravoTec.WinForms.Adornments
{
	/// <summary>
	/// Reads a skin container: bitmaps by name, and text sections read one value per line.
	/// </summary>
	internal interface IDataReader : IDisposable
	{
		object ReadResource(string name);
		bool Open(string section);
		void Close();
		int ReadInt32();
		/// <summary>Reads the next value as a string.</summary>
		string ReadString();
		/// <summary>Builds the name of a text section.</summary>
		string MakeSectionName(string folder, string name, string ext, CultureInfo culture);
		/// <summary>Reads the next value as an AdornmentElement.</summary>
		object ReadElement();
	}

	internal static class AdornmentResources
	{
		// Section names do not depend on the user's culture.
		internal static readonly CultureInfo Culture = CultureInfo.InvariantCulture;
	}

	/// <summary>
	/// A container is either the embedded resources named prefix + folder + "." + file (for example
	/// "Res.Solid.border.txt"), or, with a null prefix, a binary .resources file.
	/// In a section, numbers are separated by blanks or line ends, a string is the rest of a line,
	/// and blank lines and lines starting with '#' are skipped.
	/// </summary>
	internal sealed class ImageFileReader : IDataReader
	{
		private readonly string prefix;
		private readonly Dictionary<string, object> entries;
		private string[] lines;
		private int pos;
		private string rest;

		public ImageFileReader(string prefix, string container)
		{
			if (prefix != null)
			{
				this.prefix = prefix + container + ".";
				return;
			}
			entries = new Dictionary<string, object>(StringComparer.OrdinalIgnoreCase);
			using (ResourceReader rr = new ResourceReader(container))
				foreach (DictionaryEntry e in rr)
					entries[(string)e.Key] = e.Value;
		}

		private object Find(string name)
		{
			if (entries != null)
			{
				object o;
				entries.TryGetValue(name, out o);
				return o;
			}
			Stream s = typeof(ImageFileReader).Assembly.GetManifestResourceStream(prefix + name);
			if (s == null)
				return null;
			MemoryStream ms = new MemoryStream();
			using (s)
				s.CopyTo(ms);
			return ms.ToArray();
		}

		public object ReadResource(string name)
		{
			object o = Find(name);
			byte[] data = o as byte[];
			if (data == null)
				return o;
			using (Bitmap bmp = new Bitmap(new MemoryStream(data)))
				return new Bitmap(bmp);
		}

		public bool Open(string section)
		{
			object o = Find(section);
			string text = o is byte[] ? Encoding.UTF8.GetString((byte[])o) : o as string;
			if (text == null)
				return false;
			List<string> list = new List<string>();
			foreach (string line in text.Split('\n'))
			{
				string t = line.Trim();
				if (t.Length > 0 && t[0] != '#')
					list.Add(t);
			}
			lines = list.ToArray();
			pos = 0;
			rest = null;
			return true;
		}

		public void Close()
		{
			lines = null;
			rest = null;
		}

		private string Next(bool word)
		{
			while (String.IsNullOrEmpty(rest))
			{
				if (lines == null || pos >= lines.Length)
					throw new InvalidDataException("Skin data ends early.");
				rest = lines[pos++];
			}
			int n = word ? rest.IndexOfAny(new char[] { ' ', '\t' }) : -1;
			string t = n < 0 ? rest : rest.Substring(0, n);
			rest = n < 0 ? null : rest.Substring(n + 1).TrimStart();
			return t;
		}

		public string ReadString()
		{
			return Next(false);
		}

		public int ReadInt32()
		{
			return Int32.Parse(Next(true), CultureInfo.InvariantCulture);
		}

		public string MakeSectionName(string folder, string name, string ext, CultureInfo culture)
		{
			return String.Format(culture, "{0}{1}{2}", folder == null ? "" : folder + ".", name, ext);
		}

		public object ReadElement()
		{
			return Enum.Parse(typeof(AdornmentElement), ReadString(), true);
		}

		public void Dispose()
		{
			Close();
		}
	}
}
