using System.Drawing;
using DravoTec.WinForms.Internal;
using System.Drawing.Imaging;
using System.ComponentModel;

namespace DravoTec.WinForms.Adornments
{
	/// <summary>
	/// Description for class ImageBackground.
	/// </summary>
	[TypeConverter(typeof(InstanceDescriptorConverter))]
	public partial class ImageBackground
	{
		private ImageMode mode;
		private Image image;
		private Rectangle rArea;
		private IAdornmentHost host;
		private Color clrBack;
		private PixelFormat pixelFormat;

		/// <summary>
		/// AssemblyName property is needed to make correct dll assembly load on server to convert this object according to InstanceDescriptorConverter.
		/// </summary>
		[Browsable(false)]
		[EditorBrowsable(EditorBrowsableState.Never)]
		public string AssemblyName
		{
			get
			{
				// The value always comes from the running assembly, and the setter does nothing.
				return GetType().Assembly.GetName().Name;
			}
			set
			{
			}
		}

		#region Mode property
		/// <summary>
		/// Gets or sets the image drawing mode.
		/// </summary>
		[DefaultValue(ImageMode.Stretch)]
		[SfxDescription("ImageBackground.Mode")]
		[NotifyParentProperty(true)]
		public ImageMode Mode
		{
			get
			{
				return this.mode;
			}
			set
			{
				this.mode = value;
				// Each setter tells the host to repaint when one is attached.
				if (this.host != null)
					this.host.OnAdornmentDirty(false, false);
			}
		}
		#endregion
		
		#region Image property
		/// <summary>
		/// Gets or sets the image.
		/// </summary>
		[DefaultValue(null)]
		[NotifyParentProperty(true)]
		[SfxDescription("ImageBackground.Image")]
		public Image Image
		{
			get
			{
				return this.image;
			}
			set
			{
				this.image = value;
				// The pixel format is cached so drawing can check for alpha without reading it
				// from the image each time.
				this.pixelFormat = (this.image == null)?
					PixelFormat.Undefined: this.image.PixelFormat;
				if (this.host != null)
					this.host.OnAdornmentDirty(false, false);
			}
		}
		#endregion

		#region BackColor property
		/// <summary>
		/// Gets or sets the background color of the adornment.
		/// </summary>
		[NotifyParentProperty(true)]
		[SfxDescription("ImageBackground.BackColor")]
		public Color BackColor
		{
			get
			{
				return this.clrBack;
			}
			set
			{
				this.clrBack = value;
				if (this.host != null)
					this.host.OnAdornmentDirty(false, false);
			}
		}
		#endregion

		#region Draw method

		/// <summary>
		/// Draws the image adornment on a rectangle using clrExternal as the BackColor.
		/// </summary>
		public void Draw(Graphics g, Rectangle r, Color clrExternal)
		{
			// Wraps a plain Graphics so the adornment can draw without a chart host.
			GraphicsEx gx = new GraphicsEx(g);

			AdornmentInfo ai = new AdornmentInfo();
			// clrExternal is also the back colour: without a host there is no ambient one.
			ai.clrExternal = clrExternal;
			ai.clrBack = clrExternal;

			PaintInfo pi = new PaintInfo();
			pi.adornment = this;
			pi.gx = gx;
			
			((IAdornment) this).Draw(AdornmentItem.Background,
				gx, ref r, ref ai, ref pi);

			// The Graphics reference is dropped afterwards; disposing it is left to the caller.
			gx.Graphics = null;
		}
		#endregion
		#region Designer
		[EditorBrowsable(EditorBrowsableState.Never)]
		public bool ShouldSerializeBackColor()
		{
			// Empty means the fill comes from the chart, so only a set colour is persisted.
			return !this.clrBack.IsEmpty;
		}
		
		[EditorBrowsable(EditorBrowsableState.Never)]
		public void ResetBackColor()
		{
			this.BackColor = Color.Empty;
		}
		#region AssemblyName property
		[EditorBrowsable(EditorBrowsableState.Never)]
		public bool ShouldSerializeAssemblyName()
		{
			// AssemblyName is computed, so the designer never writes it out.
			return false;
		}
		#endregion
		#endregion
	}
}
