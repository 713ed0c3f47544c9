// Stand-in for the DravoTec.WinForms chart core (not available): the binary archive behind
// Chart.Export/Import. One archive either writes or reads; every part saves and loads its values
// through the same calls in the same order, so names are not stored.
using System;
using System.Collections;
using System.Drawing;
using System.Drawing.Imaging;
using System.IO;
using DravoTec.WinForms.Internal;

namespace DravoTec.WinForms
{
	internal sealed class ChartArchive : IPersistBase
	{
		readonly BinaryReader r;
		readonly BinaryWriter w;

		internal ChartArchive(BinaryReader r) { this.r = r; }
		internal ChartArchive(BinaryWriter w) { this.w = w; }
		internal bool Loading { get { return r != null; } }

		internal void Io(ref int v) { if (Loading) v = r.ReadInt32(); else w.Write(v); }
		internal void Io(ref short v) { if (Loading) v = r.ReadInt16(); else w.Write(v); }
		internal void Io(ref bool v) { if (Loading) v = r.ReadBoolean(); else w.Write(v); }
		internal void Io(ref float v) { if (Loading) v = r.ReadSingle(); else w.Write(v); }
		internal void Io(ref double v) { if (Loading) v = r.ReadDouble(); else w.Write(v); }

		internal void Io<T>(ref T v) where T : struct, Enum
		{
			int i = Convert.ToInt32(v);
			Io(ref i);
			v = (T)Enum.ToObject(typeof(T), i);
		}

		internal void Io(ref string v)
		{
			bool has = v != null;
			Io(ref has);
			if (!has) v = null;
			else if (Loading) v = r.ReadString();
			else w.Write(v);
		}

		// Empty, a known colour by name, or ARGB.
		internal void Io(ref Color v)
		{
			int k = v.IsEmpty ? -1 : v.IsKnownColor ? (int)v.ToKnownColor() : 0, argb = v.ToArgb();
			Io(ref k);
			if (k == 0) Io(ref argb);
			if (Loading) v = k < 0 ? Color.Empty : k > 0 ? Color.FromKnownColor((KnownColor)k) : Color.FromArgb(argb);
		}

		internal void Io(ref Font v)
		{
			string name = v?.Name;
			Io(ref name);
			if (name == null) { v = null; return; }
			float size = v?.Size ?? 0;
			FontStyle style = v?.Style ?? 0;
			GraphicsUnit unit = v?.Unit ?? 0;
			Io(ref size); Io(ref style); Io(ref unit);
			if (Loading) v = new Font(name, size, style, unit);
		}

		internal void Io(ref double[] v)
		{
			int n = v?.Length ?? -1;
			Io(ref n);
			if (Loading) v = n < 0 ? null : new double[n];
			for (int i = 0; i < n; i++) Io(ref v[i]);
		}

		internal void Items<T>(ChartList<T> list) where T : ChartPart, new()
		{
			int n = list.Count;
			Io(ref n);
			if (Loading) { list.Clear(); for (int i = 0; i < n; i++) list.Add(new T()); }
			foreach (T t in list) t.Io(this);
		}

		// An adornment saved as its type plus its own settings; loading makes a new one.
		internal IAdornment Adornment(IAdornment v)
		{
			return (IAdornment)Serialize(null, v, null, ObjFlags.Object | ObjFlags.CreateIfNotExists);
		}

		object IPersistBase.Serialize(string name, Enum value, Enum def)
		{
			int i = Convert.ToInt32(value);
			Io(ref i);
			return Loading ? Enum.ToObject((def ?? value).GetType(), i) : value;
		}

		void IPersistBase.Serialize(string name, ref int value, int def) { Io(ref value); }
		void IPersistBase.Serialize(string name, ref float value, float def) { Io(ref value); }
		void IPersistBase.Serialize(string name, ref bool value, bool def) { Io(ref value); }
		void IPersistBase.Serialize(string name, ref Color value) { Io(ref value); }

		void IPersistBase.Serialize(string name, ref Image value)
		{
			bool has = value != null;
			Io(ref has);
			if (!has) { value = null; return; }
			if (Loading) { value = Image.FromStream(new MemoryStream(r.ReadBytes(r.ReadInt32()))); return; }
			var ms = new MemoryStream();
			value.Save(ms, ImageFormat.Png);
			w.Write((int)ms.Length);
			w.Write(ms.ToArray());
		}

		// An object is its type name and then its contents: its own settings when it is IPersistable,
		// else the items of a collection (added back through its Add method). On loading, the current
		// object is refilled, or with CreateIfNotExists a new one is made when there is none.
		public object Serialize(string name, object value, object def, ObjFlags flags)
		{
			string type = value?.GetType().AssemblyQualifiedName;
			Io(ref type);
			if (type == null) return def;
			Type t = Type.GetType(type, true);
			if (Loading && (value == null || value.GetType() != t))
				value = (flags & ObjFlags.CreateIfNotExists) != 0 ? Activator.CreateInstance(t) : null;
			var p = value as IPersistable;
			if (p != null) { p.Serialize(Loading, this); return value; }
			var add = t.GetMethod("Add");
			var item = add.GetParameters()[0].ParameterType;
			int n = (value as ICollection)?.Count ?? 0;
			Io(ref n);
			if (Loading) t.GetMethod("Clear").Invoke(value, null);
			var e = Loading ? null : ((ICollection)value).GetEnumerator();
			for (int i = 0; i < n; i++)
			{
				if (!Loading) e.MoveNext();
				if (item == typeof(Color))
				{
					Color c = Loading ? Color.Empty : (Color)e.Current;
					Io(ref c);
					if (Loading) add.Invoke(value, new object[] { c });
				}
				else
				{
					double d = Loading ? 0 : Convert.ToDouble(e.Current);
					Io(ref d);
					if (Loading) add.Invoke(value, new[] { Convert.ChangeType(d, item) });
				}
			}
			return value;
		}
	}
}
