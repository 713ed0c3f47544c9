using System;
using System.Collections;
using System.ComponentModel;
using System.Drawing;
using System.Drawing.Drawing2D;
using DravoTec.WinForms;
using DravoTec.WinForms.Internal;

namespace DravoTec.WinForms.Adornments
{
	/// <summary>
	/// A gradient used as a background in charts
	/// </summary>
	[TypeConverter(typeof(InstanceDescriptorConverter))]
	public class GradientBackground : MarshalByRefObject, IAdornment, IPersistable, IBackgroundAdornment
	{
		private const int defaultEffect = 20;
		private const float defaultAngle = 45;

		ColorCollection colors = new ColorCollection();
		FloatCollection floatsPosition;
		FloatCollection floatsFactor;

		Rectangle rectPaint;

		IAdornmentHost host;

		private GradientType type;
		private float angle;
		private int effectArea;

		/// <summary>
		/// Constructs a new instance of GradientBackground with all default settings.
		/// </summary>
		public GradientBackground() : this(GradientType.Vertical)
		{
		}

		/// <summary>
		/// Constructs a new instance of GradientBackground with the specified type.
		/// </summary>
		/// <param name="type">The type of gradient to use.</param>
		public GradientBackground(GradientType type)
		{
			this.type = type;
			this.angle = defaultAngle;
			this.effectArea = defaultEffect;
		}



		// --- overrides ---

		/// <summary>Provides a string representation for this instance.</summary>
		public override string ToString()
		{
			return "Gradient";
		}


		// --- IPersistable ---

		void IPersistable.Serialize(bool load, IPersistBase p)
		{
			// due to some inconsistency in the design of persistence, we must define these default values
			// explicitly.
			type = (GradientType)p.Serialize("Type", type, GradientType.Vertical);
			p.Serialize("Angle", ref angle, defaultAngle);
			p.Serialize("EffectArea", ref effectArea, defaultEffect);
			// CreateIfNotExists means loading never leaves these fields null, so a Position or
			// Factor list that was not saved comes back empty rather than null.
			colors = (ColorCollection)p.Serialize("Colors", colors, null, ObjFlags.Object | ObjFlags.CreateIfNotExists);
			floatsPosition = (FloatCollection)p.Serialize("Position", floatsPosition, null, ObjFlags.Object | ObjFlags.CreateIfNotExists);
			floatsFactor = (FloatCollection)p.Serialize("Factor", floatsFactor, null, ObjFlags.Object | ObjFlags.CreateIfNotExists);
		}


		// --- drawing ---

		/// <summary>
		/// Draws the background using the given graphics object, absolute coordinates and a color to blend with.
		/// </summary>
		/// <param name="g">The graphics object to use for drawing.</param>
		/// <param name="r">The absolute boundaries to paint in.</param>
		/// <param name="clrExternal">The color to blend with.</param>
		public void Draw(Graphics g, Rectangle r, Color clrExternal)
		{
			GraphicsEx gx = new GraphicsEx(g);
			AdornmentInfo ai = new AdornmentInfo();
			ai.clrExternal = clrExternal;
			PaintInfo pi = new PaintInfo();
			pi.adornment = this;
			pi.gx = gx;
			((IAdornment)this).Draw(AdornmentItem.Background, gx, ref r, ref ai, ref pi);
			// Detach the wrapped Graphics so this short-lived wrapper keeps no reference to a
			// surface owned by the caller.
			gx.Graphics = null;
		}

		AdornmentFlags IAdornment.Draw(AdornmentItem item, IGraphicsEx gx, ref Rectangle rcAbsolute, ref AdornmentInfo adornmentInfo, ref PaintInfo paintInfo)
		{		
			LinearGradientMode lgm = LinearGradientMode.Horizontal;

			// the rectangle the gradient is spread over
			Rectangle rcGradient;
			// RecalcLayout stores a layout rectangle. When it is set, the gradient spans that
			// rectangle instead of the rectangle being filled, so a fill of part of the area still
			// shows its share of one continuous gradient.
			if (!this.rectPaint.IsEmpty)
			{
				rcGradient = this.rectPaint;
				if ((paintInfo.paintBar & PaintBar.FieldNames) == 0)
				{
					// Shift the stored rectangle by the paint origin plus offset, so that its
					// position stays consistent with the rectangle being painted.
					rcGradient.X = this.rectPaint.X - (rcAbsolute.X + adornmentInfo.ptOffset.X);
					rcGradient.Y = this.rectPaint.Y - (rcAbsolute.Y + adornmentInfo.ptOffset.Y);
				}
				else if ((paintInfo.paintBar & PaintBar.AtIndicator) == 0)
					rcGradient = rcAbsolute;
			}
			else
				rcGradient = rcAbsolute;

			// A zero width or height cannot be used to build a gradient brush, so nothing is drawn
			// and the call still counts as handled.
			if (rcGradient.Width == 0 || rcGradient.Height == 0)
				return AdornmentFlags.Handled;

			ColorBlend cbColors = null;
			Blend bl = null;
			// Three or more colors go through InterpolationColors; with two or fewer, the From and
			// To colors are passed to the brush and only the Blend can reshape them.
			if (colors.Count > 2)
			{
				// prepare the colors & positions to be used
				// we use the positions that were specified, but if none were - we will map the colors evenly in a 0-1 scale
				Color[] arrColors = new Color[colors.Count];
				colors.CopyTo(arrColors, 0);
				float[] positions;
				// Explicit positions are used only when there is exactly one per color; otherwise
				// colors are spread evenly, e.g. 4 colors give 0, 1/3, 2/3, 1.
				if (floatsPosition == null || floatsPosition.Count != arrColors.Length)
				{
					positions = new float[arrColors.Length];
					float step = 1.0f / (positions.Length - 1);
					for (int i = 0; i < positions.Length; i++)
						positions[i] = i * step;
					// Force the last position to exactly 1, because repeated float steps can fall
					// just short of it and GDI+ requires color blend positions to end at 1.0.
					positions[positions.Length - 1] = 1;
				}
				else
				{
					positions = new float[floatsPosition.Count];
					floatsPosition.CopyTo(positions, 0);
				}

				cbColors = new ColorBlend(arrColors.Length);
				cbColors.Colors = arrColors;
				cbColors.Positions = positions;
			}
			else
			{
				// prepare the factors used
				// the effect area is used when no positions or factors were specified
				float[] positions = null;
				float[] factors = null;
				if (floatsPosition != null && floatsPosition.Count != 0)
				{
					positions = new float[floatsPosition.Count];
					floatsPosition.CopyTo(positions, 0);
				}
				else if (this.effectArea != 100)
					positions = new float[] { 0, this.effectArea / 100f, 1 };

				if (floatsFactor != null && floatsFactor.Count != 0)
				{
					factors = new float[floatsFactor.Count];
					floatsFactor.CopyTo(factors, 0);
				}
				else if (this.effectArea != 100)
					factors = new float[] { 0, 1, 1 };

				// A blend is applied only when both arrays exist and have matching lengths; a
				// position list without a factor list, or lengths that differ, leaves the brush
				// with its plain two-color ramp.
				if (factors != null && positions != null && factors.Length == positions.Length)
				{
					bl = new Blend(positions.Length);
					bl.Factors = factors;
					bl.Positions = positions;
				}
			}

			Brush br = null;
			Color clrFrom = this.ColorFrom;
			Color clrTo = this.ColorTo;
			bool fillFirst = false;

			switch (type)
			{
			case GradientType.Horizontal:
			case GradientType.Vertical:
			case GradientType.BackwardDiagonal:
			case GradientType.ForwardDiagonal:
			{
				if (type == GradientType.Vertical)
					lgm = LinearGradientMode.Vertical;
				else if (type == GradientType.BackwardDiagonal)
					lgm = LinearGradientMode.BackwardDiagonal;
				else if (type == GradientType.ForwardDiagonal)
					lgm = LinearGradientMode.ForwardDiagonal;

				LinearGradientBrush lgb = new LinearGradientBrush(rcGradient, clrFrom, clrTo, lgm);
				if (bl != null) lgb.Blend = bl;
				else if (cbColors != null) lgb.InterpolationColors = cbColors;
				br = lgb;

				break;
			}
			case GradientType.Angled:
			{
				// The true argument makes the angle scale with the rectangle's aspect ratio, so 45
				// degrees always runs from corner to corner.
				LinearGradientBrush lgb = new LinearGradientBrush(rcGradient, clrFrom, clrTo, this.angle, true);
				if (bl != null) lgb.Blend = bl;
				else if (cbColors != null) lgb.InterpolationColors = cbColors;
				br = lgb;

				break;
			}
			case GradientType.Radial:
			{
				GraphicsPath gp = new GraphicsPath();
				gp.AddEllipse(rcGradient);
				PathGradientBrush pgb = new PathGradientBrush(gp);
				if (bl != null) pgb.Blend = bl;
				else if (cbColors != null) pgb.InterpolationColors = cbColors;
				br = pgb;
				// The ellipse edge takes the first color and the center the last, which is the
				// reverse of the linear modes, where the gradient starts at ColorFrom.
				pgb.SurroundColors = new Color[] {clrFrom};
				pgb.CenterColor = clrTo;
				gp.Dispose();
				// the ellipse does not cover the corners, so they are filled with the first color
				fillFirst = true;

				break;
			}
			}

			if (br == null)
				return AdornmentFlags.Handled;

			if (fillFirst)
			{
				SolidBrush sbFrom = new SolidBrush(clrFrom);
				// Paint the whole rectangle with the first color before the radial brush, so the
				// corners outside the ellipse match the ellipse edge.
				gx.FillRectangle(sbFrom, rcAbsolute);
				sbFrom.Dispose();
			}

			// The gradient rectangle only sets the brush geometry; the fill always covers the
			// rectangle passed in. Outside the gradient rectangle a linear brush tiles its
			// pattern.
			gx.FillRectangle(br, rcAbsolute);
			br.Dispose();
			return AdornmentFlags.Handled;
		}

		void IAdornment.RecalcLayout(AdornmentItem item, ref Rectangle rcAll, ref Rectangle rcAbsolute, int nItem)
		{
			// Remember the layout rectangle so that Draw can span the gradient over the whole
			// area.
			rectPaint = rcAbsolute;
		}

		void IAdornment.GetInternalOffset(IAdornment adornment, DockArea da, out int x, out int y)
		{
			x = y = 0;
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
			set
			{
				host = value;
				colors.host = value;
			}
			get
			{
				return host;
			}
		}

		Color IAdornment.Color
		{
			get
			{
				return colors.ColorTo;
			}
			set
			{
				// Both the getter and the setter use the last color.
				colors.ColorTo = value;
			}
		}

		/// <summary>
		/// Marked as EditorBrowsable(Never), so assembly name is not visibile in the component editor.
		/// </summary>
		[EditorBrowsable(EditorBrowsableState.Never), Browsable(false)]
		public string AssemblyName
		{
			get
			{
				return GetType().Assembly.GetName().Name;
			}
			set
			{
			}
		}
		
		/// <summary>
		/// Gets or sets the first color (color of first bar/data point).
		/// </summary>
		[NotifyParentProperty(true), EldevexDescription("GradientBackground.ColorFrom")]
		public Color ColorFrom
		{
			set
			{
				colors.ColorFrom = value;
				if (host != null) host.OnAdornmentDirty(false, false);
			}
			get
			{
				// An empty first color is taken from the theme's axis color when a host supplies
				// ambient settings; otherwise Color.Empty is returned.
				Color c = colors.ColorFrom;
				if (c.IsEmpty) 
				{
					if (host != null && host.FrameAmbient != null)
						return ((IAmbientDisplay)host.FrameAmbient).GetElementColor(ElementColor.Axis);
				}
				return c;
			}
		}

		/// <summary>
		/// Gets or sets the last color (color of last bar/data point).
		/// </summary>
		[NotifyParentProperty(true), EldevexDescription("GradientBackground.ColorTo")]
		public Color ColorTo
		{
			set
			{
				colors.ColorTo = value;
				if (host != null) host.OnAdornmentDirty(false, false);
			}
			get
			{
				// An empty last color is taken from the theme's background color, when one is
				// available.
				Color c = colors.ColorTo;
				if (c.IsEmpty) 
				{
					if (host != null && host.FrameAmbient != null)
						return ((IAmbientDisplay)host.FrameAmbient).GetElementColor(ElementColor.Background);
				}
				return c;
			}
		}

		/// <summary>Gets the list of colors used in this instance.</summary>
		[Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public ColorCollection Colors
		{
			get
			{
				return colors;
			}
		}

		/// <summary>Gets the list of positions used in this instance.</summary>
		[Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public FloatCollection Position
		{
			get
			{
				if (floatsPosition == null)
					floatsPosition = new FloatCollection();
				return floatsPosition;
			}
		}

		/// <summary>Gets the list of factors used in this instance.</summary>
		[Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public FloatCollection Factor
		{
			get
			{
				if (floatsFactor == null)
					floatsFactor = new FloatCollection();
				return floatsFactor;
			}
		}

		/// <summary>
		/// Gets or sets the angle of a gradient with <see cref="DravoTec.WinForms.Adornments.GradientType.Angled"/>
		/// type.
		/// </summary>
		[DefaultValue(defaultAngle), EldevexDescription("GradientBackground.Angle"), NotifyParentProperty(true)]
		public float Angle
		{
			set
			{
				angle = value;
				if (host != null) host.OnAdornmentDirty(false, false);
			}
			get
			{
				return angle;
			}
		}
		
		/// <summary>
		/// Gets or sets the type of the gradient. For more information see <see cref="DravoTec.WinForms.Adornments.GradientType"/>.
		/// </summary>
		[DefaultValue(GradientType.Vertical), EldevexDescription("GradientBackground.Type"), NotifyParentProperty(true)]
		public GradientType Type 
		{
			set
			{
				type = value;
				if (host != null) host.OnAdornmentDirty(false, false);
			}
			get
			{
				return type;
			}
		}
		
		/// <summary>
		/// Gets or sets the effect area of a gradient.
		/// </summary>
		[EldevexDescription("GradientBackground.Type"), NotifyParentProperty(true), DefaultValue(defaultEffect)]
		public int EffectArea 
		{
			set
			{
				// Limit the value to 0..100 because it becomes a blend position of value/100, and
				// a Blend requires positions between 0 and 1.
				effectArea = Math.Min(value, 100);
				effectArea = Math.Max(effectArea, 0);
				if (host != null) host.OnAdornmentDirty(false, false);
			}
			get
			{
				return effectArea;
			}
		}


		/// <summary>Determines whether the ColorFrom property should be serialized by a visual designer at design-time.</summary>
		[EditorBrowsable(EditorBrowsableState.Never)]
		public bool ShouldSerializeColorFrom()
		{
			// The first color is saved only when it was set explicitly, so an empty slot keeps
			// following the theme.
			return colors.Count != 0 && !colors[0].IsEmpty;
		}

		/// <summary>Resets the ColorFrom property.</summary>
		[EditorBrowsable(EditorBrowsableState.Never)]
		public void ResetColorFrom()
		{
			if (colors.Count != 0) colors[0] = Color.Empty;
		}

		/// <summary>Determines whether the ColorTo property should be serialized by a visual designer at design-time.</summary>
		[EditorBrowsable(EditorBrowsableState.Never)]
		public bool ShouldSerializeColorTo()
		{
			int count = colors.Count;
			// With one color or none there is no separate last color, so only index 0 counts and
			// it belongs to ColorFrom.
			if (count <= 1) return false;
			return !colors[count - 1].IsEmpty;
		}

		/// <summary>Resets the ColorTo property.</summary>
		[EditorBrowsable(EditorBrowsableState.Never)]
		public void ResetColorTo()
		{
			int count = colors.Count;
			if (count > 1) colors[count - 1] = Color.Empty;
		}

		/// <summary>Determines whether the AssemblyName property should be serialized by a visual designer at design-time.</summary>
		[EditorBrowsable(EditorBrowsableState.Never)]
		public bool ShouldSerializeAssemblyName()
		{
			return false;
		}

		/// <summary>Called when the object is no longer needed.</summary>
		void IDisposable.Dispose()
		{
		}


		/// <summary>
		/// Provides a simple wrapper around the Color[] .NET type
		/// plus provides an easy way of manipulating color properties from Visual Designers.
		/// </summary>
		public class ColorCollection : ICollection
		{
			internal IAdornmentHost host;
			internal ArrayList items;

			///<summary>Initializes a new instance of the ColorCollection class.</summary>
			public ColorCollection()
			{
				items = new ArrayList();
			}

			/// <summary>Gets or sets a color at the specified index in the ColorCollection.</summary>
			public Color this[int n]
			{
				get
				{
					if (n < items.Count)
						return (Color)items[n];
					else
						return Color.Empty;
				}
				set
				{
					int count = items.Count;
					// Writing beyond the end fills the gap with Color.Empty, e.g. setting index 3
					// on an empty list gives three empty colors and then the value.
					while (count <= n)
					{
						items.Add(Color.Empty);
						count++;
					}
					items[n] = value;
				}
			}

			/// <summary>Gets or sets the first color in the ColorCollection.</summary>
			internal Color ColorFrom
			{
				set
				{
					if (items.Count > 0)
						items[0] = value;
					else
					    items.Add(value);
				}
				get
				{
					if (items.Count > 0)
						return (Color)items[0];
					else
						return Color.Empty;
				}
			}

			/// <summary>Gets or sets the last color in the ColorCollection.</summary>
			internal Color ColorTo
			{
				set
				{
					int count = items.Count;
					// When setting the last color of a list with no items, an empty first slot is
					// added first, so the value lands at index 1 and is never taken for ColorFrom.
					if (count <= 1)
					{
						if (count == 0) 
							items.Add(Color.Empty);
						items.Add(value);
					}
					else
					    items[count-1] = value;				
				}
				get
				{
					int i = items.Count - 1;
					// A single color belongs to ColorFrom, so ColorTo reads as empty until there
					// are at least two colors.
					if (i > 0)
						return (Color)items[i];
					else
						return Color.Empty;
				}
			}

			/// <summary>Gets the Color[] object wrapped by this instance.</summary>
			internal Color[] Array
			{
				get
				{
					return (Color[])items.ToArray(typeof(Color));
				}
			}

			/// <summary>Removes all colors from the ColorCollection.</summary>
			public void Clear()
			{
				items.Clear();
			}

			/// <summary>
			/// Adds a new color to the ColorCollection.
			/// </summary>
			public void Add(Color color)
			{
				items.Add(color);
			}
			
			void ICollection.CopyTo(Array array, int index)
			{
				items.CopyTo(array, index);
			}

			/// <summary>Gets the number of colors in the ColorCollection.</summary>
			public int Count
			{
				get
				{
					return items.Count;
				}
			}

			bool ICollection.IsSynchronized
			{
				get
				{
					return items.IsSynchronized;
				}
			}

			object ICollection.SyncRoot
			{
				get
				{
					return items.SyncRoot;
				}
			}

			IEnumerator IEnumerable.GetEnumerator()
			{
				return items.GetEnumerator();
			}

			/// <summary>
			/// Copies the colors stored in the ColorCollection to an array.
			/// </summary>
			public void CopyTo(Color[] array, int index)
			{
				items.CopyTo(array, index);
			}
		}

		/// <summary>
		/// Provides a simple wrapper around the float[] .NET type
		/// plus provides an easy way of manipulating float properties from Visual Designers.
		/// </summary>
		public class FloatCollection : ICollection
		{
			internal ArrayList items;
			
			///<summary>Initializes a new instance of the FloatCollection class.</summary>
			public FloatCollection()
			{
				items = new ArrayList();
			}

			/// <summary>Gets or sets a float at the specified index in the FloatCollection.</summary>
			public float this[int n]
			{
				get
				{
					if (n < items.Count)
						return (float)items[n];
					else
						return 0;
				}
				set
				{
					int count = items.Count;
					// The gap is filled with zeros; a zero position or factor in the middle can
					// make a Blend invalid for GDI+.
					while (count <= n)
					{
						items.Add(0f);
						count++;
					}
					items[n] = value;
				}
			}

			/// <summary>
			/// Removes all floats from the FloatCollection.
			/// </summary>
			public void Clear()
			{
				items.Clear();
			}
			/// <summary>
			/// Adds a new float to the FloatCollection.
			/// </summary>
			public void Add(float f)
			{
				items.Add(f);
			}
			
			void ICollection.CopyTo(Array array, int index)
			{
				items.CopyTo(array, index);
			}

			/// <summary>Gets the number of floats in the FloatCollection.</summary>
			public int Count
			{
				get
				{
					return items.Count;
				}
			}

			bool ICollection.IsSynchronized
			{
				get
				{
					return items.IsSynchronized;
				}
			}

			object ICollection.SyncRoot
			{
				get
				{
					return items.SyncRoot;
				}
			}

			IEnumerator IEnumerable.GetEnumerator()
			{
				return items.GetEnumerator();
			}

			/// <summary>
			/// Copies the floats stored in the FloatCollection to an array.
			/// </summary>
			public void CopyTo(float[] array, int index)
			{
				items.CopyTo(array, index);
			}
		}
	}
}
