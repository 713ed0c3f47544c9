/*
 * Draws a bitmap-skinned border around a rectangle, with the skin taken either from a built-in
 * ImageBorderType or from a user-supplied .resources file. SetBorder builds a painter for each
 * predefined type once, keeps it in the static borderList cache, and gives each instance its own
 * layout created from that painter. The layout measures and draws the corner, edge and separator
 * pieces, and the painter supplies the flags and bounds rectangles. Layout requests arrive through
 * IAdornment.RecalcLayout, and paint requests through IAdornment.Draw, which dispatches to
 * PaintBackground, PaintMargins or PaintInternalRect; all three share PaintEdges and the two edge
 * drawers. Setting the host pushes its frame ambient into the layout and sends the background
 * color back to the host.
 */
using System;
using System.Drawing;
using System.Drawing.Drawing2D;
using System.ComponentModel;
using System.IO;
using System.Globalization;
using System.Threading;
using DravoTec.WinForms;
using DravoTec.WinForms.Internal;

namespace DravoTec.WinForms.Adornments {
	/// <summary>
	/// Determines the border type.
	/// </summary>
	[ TypeConverter(typeof(ImageBorderConverter)) ]
	public sealed class ImageBorder : MarshalByRefObject, IAdornment, IPersistable, IBorderAdornment {
		/// <summary>
		/// Image name passed to the painter when a custom .resources skin is loaded by the fileName
		/// constructor.
		/// </summary>
		internal const string BorderImageFile = "border01.bmp";
		internal const string MaskImageFile = "mask01.bmp";
		internal const string MaskExtImageFile = "maskExt01.bmp";

		// painter flags that make the border color follow the background element
		private const PainterFlags BackgroundColorFlags = (PainterFlags)3072;

		/// <summary>
		/// Per-instance layout built from source; holds the fallback color, frame ambient and tint,
		/// and does the measuring and drawing of the skin pieces.
		/// </summary>
		BorderPainterBase	imageBorder;
		/// <summary>
		/// Painter the layout was created from; supplies the flags and bounds rectangles. For
		/// predefined types it can be the cached painter in borderList, shared with other
		/// instances.
		/// </summary>
		AdornmentPainter	source;
		/// <summary>
		/// Set by SetBorder and left false for custom skins; Dispose disposes source only when this
		/// is false, because a cached painter may be shared.
		/// </summary>
		bool			isPredefined;
		ImageBorderType	borderType;
		IAdornmentHost	host;
		/// <summary>
		/// Index into borderList, or -1 for a custom skin, which makes Draw skip the mutex lookup.
		/// </summary>
		int				borderTypeIndex;
		/// <summary>
		/// Indexed by the ImageBorderType value; its size is the enum's value count, so the code
		/// relies on those values running from 0 upward without gaps.
		/// </summary>
		private static BorderDescriptor[] borderList; // holds internal hard-coded borders
		/// <summary>
		/// When true, SetBorder stores newly built painters in borderList for reuse, and Draw looks
		/// up the cached entry's mutex.
		/// </summary>
		private static bool cacheBorders;

		/// <summary>
		/// Each slot starts with its own type as its image family; the variants are then remapped
		/// to the family whose image set they share.
		/// </summary>
		static ImageBorder() {
			int bi;

			cacheBorders = true;
			int size = Enum.GetValues(typeof(ImageBorderType)).Length;
			borderList	= new BorderDescriptor[size];

			for(bi = 0; bi < size; bi++) {
				borderList[bi].imageBorderType = (ImageBorderType)bi;
			}

			// SetBorder opens resources under the family name but asks for the variant's own
			// resource name, so ArchLine reads resource "ArchLine" from the Arch image set.
			borderList[(int)ImageBorderType.ArchShadow].imageBorderType = ImageBorderType.Arch;
			borderList[(int)ImageBorderType.ArchLine].imageBorderType = ImageBorderType.Arch;
			borderList[(int)ImageBorderType.ArchDouble].imageBorderType = ImageBorderType.Arch;
			borderList[(int)ImageBorderType.SolidShadow].imageBorderType = ImageBorderType.Solid;
			borderList[(int)ImageBorderType.LinearHorizontal].imageBorderType = ImageBorderType.Solid;
			borderList[(int)ImageBorderType.LinearVertical].imageBorderType = ImageBorderType.Solid;
			borderList[(int)ImageBorderType.LinearDiagonalDown].imageBorderType = ImageBorderType.Solid;
			borderList[(int)ImageBorderType.LinearDiagonalUp].imageBorderType = ImageBorderType.Solid;
			borderList[(int)ImageBorderType.SolidLine].imageBorderType = ImageBorderType.Solid;
			borderList[(int)ImageBorderType.SolidDouble].imageBorderType = ImageBorderType.Solid;
			borderList[(int)ImageBorderType.RoundedShadowLine].imageBorderType = ImageBorderType.Rounded;
			borderList[(int)ImageBorderType.RoundedLine].imageBorderType = ImageBorderType.Rounded;
			borderList[(int)ImageBorderType.RoundedDouble].imageBorderType = ImageBorderType.Rounded;
		}

		/// <summary>
		/// Creates a new ImageBorder object with a shadow effect.
		/// </summary>
		public ImageBorder() :
		this(ImageBorderType.RoundedShadow) {}

		/// <summary>
		/// Returns a string representation for this object.
		/// </summary>
		/// <returns>A string representation for this object.</returns>
		public override string ToString() {
			return "Image Skin";
		}

		/// <summary>
		/// One method serves reading and writing: the value returned by pb.Serialize is assigned
		/// back, with RoundedShadow as the default type.
		/// </summary>
		void IPersistable.Serialize(bool read, IPersistBase pb) {
			borderType = (ImageBorderType)pb.Serialize("Type", borderType, ImageBorderType.RoundedShadow);
			// The color is passed by reference straight into the layout's FallbackColor field.
			pb.Serialize("Color", ref imageBorder.FallbackColor);

			// After reading, the painter must be rebuilt for the loaded type; SetBorder copies
			// FallbackColor from the old layout before replacing it, so the color just read
			// survives.
			if(read) {
				this.SetBorder(borderType, true);
			}
		}

		/// <summary>
		/// Creates a new ImageBorder object with a custom border type.
		/// </summary>
		/// <param name="type">Image border type.</param>
		public ImageBorder(ImageBorderType type)
		: this(type, Color.Empty){
		}

		/// <summary>
		/// Creates a new ImageBorder object with a custom border type and color.
		/// </summary>
		/// <param name="type">Image border type.</param>
		/// <param name="color">External color of the border.</param>
		public ImageBorder(ImageBorderType type, Color color)
		{
			// There is no earlier layout yet, so nothing is released before the painter is built.
			SetBorder(type, false);
			// An empty color keeps the skin's own color; any other color is assigned to the
			// layout.
			if(!color.IsEmpty) {
				imageBorder.AssignColor(color);
			}
		}
		
		/// <summary>
		/// Creates a new custom image border.
		/// </summary>
		/// <remarks>
		/// One usage of this function is to create an ImageBorder from a self-defined skin.
		/// The skin is read from a binary .resources file, which must hold the border bitmap
		/// and a mask info file named after the .resources file with the extension .txt.
		/// </remarks>
		/// <param name="fileName">Pathname to a .resources file.</param>
		public ImageBorder(string fileName) {	// special self-defined skin
			// Marks a custom skin, so Draw takes no shared mutex.
			borderTypeIndex = -1;
			AdornmentPainter	painter = null;
			// The extension is compared in lower case, so ".RESOURCES" is accepted as well.
			string extension = Path.GetExtension(fileName).ToLower(CultureInfo.CurrentCulture);
			isPredefined = false;

			if (extension == ".resources") {
				ImageFileReader reader	= new ImageFileReader(null, fileName);
				// The same reader serves as data and image source. The mask info name is the
				// file's base name plus .txt, so "skin.resources" pairs with "skin.txt".
				painter = new StockBorderAdornment(reader, null, reader, BorderImageFile, Path.GetFileNameWithoutExtension(fileName) + ".txt", null);
				reader.Dispose();
			}

			// Any extension other than .resources leaves painter null and ends in the plain
			// Exception below.
			if (painter != null) {
				// This painter belongs to this instance alone, and isPredefined stays false, so
				// Dispose will dispose it.
				this.imageBorder = painter.CreateLayout();
				this.source = painter;
				return;
			}

			throw new Exception();
		}

		/// <summary>
		/// Disposes the ImageBorder object.
		/// </summary>
		void IDisposable.Dispose()
		{
			// SetBorder also calls this when it switches types. Color attributes on the layout are
			// always released, and the painter is disposed only for custom skins.
			imageBorder.ReleaseColorAttributes();
			if(!isPredefined) {
				source.Dispose();
			}
		}

		/// <summary>
		/// Switches to a predefined skin. It keeps the old layout's fallback color and frame
		/// ambient, takes the painter from the cache or builds it from the "Res." resources of the
		/// type's family, creates a fresh layout, and then resyncs the host's background color.
		/// </summary>
		private void SetBorder( ImageBorderType type, bool triggerLayout)
		{
			int i=(int)type;
			Color clr=Color.Empty;
			IFrameAmbient fa=null;
			// On the first call imageBorder is null, so clr stays Empty and fa stays null.
			if (imageBorder!=null) {
				clr=imageBorder.FallbackColor;
				fa=imageBorder.FrameAmbient;
			}

			// Callers pass true when an existing layout is being replaced (the Type setter and
			// Serialize on read); the constructor passes false.
			if (triggerLayout) {
				((IDisposable)this).Dispose();
			}

			this.borderType=type;
			this.borderTypeIndex=i;
			BorderDescriptor bi=borderList[i];
			AdornmentPainter res;
			if (bi.painter != null) {
				res=bi.painter;
			} else {
				String resource=type.ToString();
				IDataReader reader=new ImageFileReader("Res.",bi.imageBorderType.ToString());
				IDataReader imageReader=reader;
				String infoFlags;
				// Flags read from border.txt, when present, cause the data reader to be wrapped;
				// bitmaps are still read through the unwrapped imageReader.
				AdornmentPainter.ReadFlags(reader, "border.txt", out infoFlags);
				if (!string.IsNullOrEmpty(infoFlags)) {
					reader=AdornmentHelpers.WrapReader(reader, infoFlags);
				}
				// The resource name is the variant's name, while the reader points at the family's
				// image set.
				res=new StockBorderAdornment(reader,null,imageReader,resource,null,null);
				// A cached painter is reused by every later SetBorder call for the same type.
				if (cacheBorders) {
					borderList[i].SetPainter(res);
				}
				// The wrapper is disposed separately only when it is a distinct object from
				// imageReader.
				imageReader.Dispose();
				if (reader != imageReader) {
					reader.Dispose();
				}
			}
			// Each instance gets its own layout even when the painter is shared, so fallback color
			// and ambient are set on this instance's layout only.
			imageBorder=res.CreateLayout();
			this.source=res;
			this.isPredefined=true;
			// An empty saved color leaves the new layout's default; FrameAmbient is restored even
			// when it is null.
			if (!clr.IsEmpty) {
				imageBorder.FallbackColor = clr;
			}
			imageBorder.FrameAmbient = fa;
			this.RecalcLayout();
		}

		/// <summary>
		/// Draws one horizontal edge as left corner, tiled middle and right corner across
		/// rcExterior. Bottom edges, detected by the Bottom2 bit of the left part, align each piece
		/// to the baseline but never above minTop, so they cannot overlap the top edge on short
		/// rectangles. With a width of 100 and corners of 8 and 10, the middle spans 82 pixels
		/// starting 8 pixels in.
		/// </summary>
		private void DrawHorizontalEdge(ref PaintInfo pi, ref Rectangle rcExterior, ref EdgeLayout r, CornerPlacement leftPart, CornerPlacement middlePart, CornerPlacement rightPart, out int leftHeight, out int rightHeight) {
			Size	szLeft			= imageBorder.MeasurePart(leftPart);
			Size	szMiddle		= imageBorder.MeasurePart(middlePart);
			Size	szRight			= imageBorder.MeasurePart(rightPart);
			bool	isBottom		= (leftPart & CornerPlacement.Bottom2) != 0;

			int		leftWidth		= szLeft.Width;
			int		height			= szLeft.Height;
			int		baseline		= r.Baseline;
			Rectangle rectRequest	= new Rectangle(rcExterior.Left, baseline, leftWidth, height);
			int		minTop			= r.TopThickness;
			Bitmap	bmp				= null;
			IGraphicsEx prevGraphics= null;
			Point	loc				= rectRequest.Location;

			// Buffered paint draws into a temporary bitmap as tall as the tallest piece, with its
			// origin at 0 and the baseline at the bitmap's bottom; it is then copied to the real
			// surface. In this mode leftHeight reports that tallest height.
			if ((pi.paintBar & PaintBar.BufferedPaint) != 0) {
				height = Math.Max(Math.Max(szLeft.Height, szMiddle.Height), szRight.Height);
				bmp = new Bitmap(rcExterior.Width, height);
				prevGraphics = pi.gx;
				Graphics gx = Graphics.FromImage(bmp);
				pi.gx = new GraphicsEx(gx);
				rectRequest.X = 0;
				rectRequest.Y = 0;
				baseline = height;
				minTop = 0;
			}

			// the left corner
			if (isBottom)
				rectRequest.Y = Math.Max(baseline - szLeft.Height, minTop);
			imageBorder.DrawSide(pi.gx, leftPart, ref rectRequest);
			rectRequest.Offset(leftWidth, 0);
			// The middle width is what remains between the two corners.
			rectRequest.Width = rcExterior.Width - leftWidth - szRight.Width;
			rectRequest.Height = szMiddle.Height;

			// the middle part
			if (isBottom)
				rectRequest.Y = Math.Max(baseline - szMiddle.Height, minTop);
			imageBorder.DrawSideRepeated(pi.gx, middlePart, ref rectRequest, isBottom ? source.ClientBounds.Height : source.ClientBounds.Top, true);
			rectRequest.X = rectRequest.Right;
			rectRequest.Size = szRight;

			// the right corner
			if (isBottom)
				rectRequest.Y = Math.Max(baseline - szRight.Height, minTop);
			imageBorder.DrawSide(pi.gx, rightPart, ref rectRequest);
			leftHeight = height;
			rightHeight = szRight.Height;

			// With TrackExtent the widest corners are accumulated across both calls PaintEdges
			// makes.
			if ((r.Flags & LayoutFlags.TrackExtent) != 0) {
				r.MaxLeftWidth = Math.Max(r.MaxLeftWidth, leftWidth);
				r.MaxRightWidth = Math.Max(r.MaxRightWidth, szRight.Width);
			}

			// A bottom edge's baseline was rc.Bottom, so the buffered image is placed one bitmap
			// height above it before the original surface is restored.
			if (prevGraphics != null) {
				if (isBottom)
					loc.Y -= height;
				prevGraphics.DrawImage(bmp, loc.X, loc.Y);
				((IDisposable)pi.gx).Dispose();
				pi.gx = prevGraphics;
				bmp.Dispose();
			}
		}

		/// <summary>
		/// Tiles one side part down rc and returns the part's height, even when rc.Height is 0 or
		/// less and nothing is drawn. Right-side parts (Right2 bit) arrive with rc.X at the right
		/// edge and are shifted left by the part width so they sit inside it.
		/// </summary>
		private int DrawVerticalEdge(ref PaintInfo pi, ref Rectangle rc, CornerPlacement part) {
			Size size = imageBorder.MeasurePart(part);

			if (rc.Height > 0) {
				// The repeat offset is the client's Left for the left edge and the client's Width
				// for any other part.
				int offset = (part == CornerPlacement.MiddleLeft) ? source.ClientBounds.Left : source.ClientBounds.Width;

				if ((part & CornerPlacement.Right2) != 0)
					rc.X -= size.Width;

				rc.Width = size.Width;
				Bitmap bmp = null;
				IGraphicsEx prevGraphics = null;
				Point loc = rc.Location;

				// Same temporary-bitmap scheme as DrawHorizontalEdge: paint at origin 0, then copy
				// to the saved location.
				if ((pi.paintBar & PaintBar.BufferedPaint) != 0) {
					bmp = new Bitmap(size.Width, rc.Height);
					prevGraphics = pi.gx;
					Graphics gx = Graphics.FromImage(bmp);
					pi.gx = new GraphicsEx(gx);
					rc.X = 0;
					rc.Y = 0;
				}

				imageBorder.DrawSideRepeated(pi.gx, part, ref rc, offset, false);

				if (prevGraphics != null) {
					prevGraphics.DrawImage(bmp, loc.X, loc.Y);
					((IDisposable)pi.gx).Dispose();
					pi.gx = prevGraphics;
					bmp.Dispose();
				}
			}

			return size.Height;
		}

		/// <summary>
		/// Name of the assembly holding this adornment.
		/// </summary>
		[Browsable(false)]
		[EditorBrowsable(EditorBrowsableState.Never)]
		public string AssemblyName {
			// The setter ignores its value and ShouldSerializeAssemblyName returns false, so this
			// value is reported but never persisted or changed.
			get {
				return this.GetType().Assembly.GetName().Name;
			}
			set {
			}
		}

		/// <summary>
		/// External color of the border.
		/// </summary>
		[EldevexDescription("ImageBorder.Color")]
		[NotifyParentProperty(true)]
		public Color Color {
			get {
				return imageBorder.ResolvedColor();
			}
			// A color change sends the (false, false) dirty notification, whereas a type change
			// sends (true, true).
			set {
				imageBorder.AssignColor(value);
				if (this.host != null)
					this.host.OnAdornmentDirty(false, false);
			}
		}

		/// <summary>
		/// Image border type.
		/// </summary>
		[EldevexDescription("ImageBorder.Type")]
		[NotifyParentProperty(true)]
		[DefaultValue(ImageBorderType.RoundedShadow)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public ImageBorderType Type {
			get {
				return this.borderType;
			}
			// Setting the current type returns early, so no painter is rebuilt and the host is not
			// notified.
			set {
				if (this.borderType == value)
					return;

				this.SetBorder(value, true);
				if (this.host != null)
					this.host.OnAdornmentDirty(true, true);
			}
		}

		/// <summary>
		/// Returns the painter used to draw the border with the specified external color.
		/// </summary>
		/// <param name="colorExternal">External color.</param>
		/// <returns>The border painter.</returns>
		[EditorBrowsable(EditorBrowsableState.Never)]
		public IBorderPainter GetPainter(Color colorExternal) {
			// Tints this instance's layout in place and returns it, so the painter reflects
			// whichever color was passed most recently.
			imageBorder.SetTint(this.source, colorExternal);
			return imageBorder;
		}

		[EditorBrowsable(EditorBrowsableState.Never)]
		public bool ShouldSerializeColor() {
			// Only a non-empty fallback color is written by the designer.
			return !imageBorder.FallbackColor.IsEmpty;
		}

		[EditorBrowsable(EditorBrowsableState.Never)]
		public bool ShouldSerializeAssemblyName() {
			return false;
		}

		[EditorBrowsable(EditorBrowsableState.Never)]
		public void ResetColor() {
			// Goes through the Color setter, so the host is notified as well.
			Color = Color.Empty;
		}

		/// <summary>
		/// Draws the image border to a Graphics object.
		/// </summary>
		/// <param name="g">Graphics object.</param>
		/// <param name="r">Rectangle area to fill.</param>
		/// <param name="clrExternal">External color.</param>
		public void Draw(Graphics g, Rectangle r, Color clrExternal) {

			// The adornment info sets bNoBack, so only the skin and external color are painted and
			// the background fill is skipped.
			GraphicsEx gx = new GraphicsEx(g);

			AdornmentInfo ai = new AdornmentInfo();
			ai.bNoBack = true;
			ai.clrExternal = clrExternal;

			PaintInfo pi = new PaintInfo();
			pi.adornment = this;
			pi.gx = gx;
			pi.adornmentInfo = ai;

			((IAdornment)this).Draw(AdornmentItem.Default, gx, ref r, ref ai, ref pi);
		
			// The wrapper's Graphics reference is cleared before returning; g itself stays with
			// the caller.
			gx.Graphics = null;
		}

		/// <summary>
		/// Turns smoothing off while drawing pieces and restores it afterwards, holds the cached
		/// type's mutex around the paint when one exists, and returns Handled for every item.
		/// </summary>
		AdornmentFlags IAdornment.Draw(AdornmentItem item, IGraphicsEx gx, ref Rectangle r, ref AdornmentInfo ai, ref PaintInfo pi) {
			
			SmoothFlags	smoothPrev = gx.Smooth;
			gx.Smooth = SmoothFlags.None;

			Mutex mtx = null;
			// Custom skins (index -1) and a disabled cache take no lock.
			if (cacheBorders && (this.borderTypeIndex != -1)) {
				mtx = borderList[this.borderTypeIndex].mutex;
				if (mtx != null)
					mtx.WaitOne();
			}

			try {
				switch (item) {
				case AdornmentItem.Default:
					this.PaintBackground(ref ai, ref pi, ref r, true);
					break;
					
				case AdornmentItem.Margins:
					this.PaintMargins(ref pi, ref r, (DockArea)ai.nParam, ref ai);
					break;

				// The internal rectangle is drawn only when the painter has the InternalRect flag.
				case AdornmentItem.Internal:
					if ((this.source.Flags & PainterFlags.InternalRect) != 0)
						this.PaintInternalRect(ref pi, ref r, ref ai);
					break;
				}
			}
			finally {
				if (mtx != null)
					mtx.ReleaseMutex();
			}

			gx.Smooth = smoothPrev;
			return AdornmentFlags.Handled;
		}

		/// <summary>
		/// Default renders the painter's layers into the host and then shrinks rc. Without
		/// MaskExternal, rOut receives the label-offset rectangle and rc is adjusted only when
		/// parentFlags is 0; with MaskExternal, rc is adjusted only when parentFlags is nonzero.
		/// For Margins, parentFlags carries the DockArea.
		/// </summary>
		void IAdornment.RecalcLayout(AdornmentItem item, ref Rectangle rc, ref Rectangle rOut, int parentFlags) { 
			switch (item) {
			case AdornmentItem.Default:
				if ((this.host != null) && (this.source.Layers != null)) {
					foreach (ElementAdornment layer in this.source.Layers)
						layer.Render(this.host);
				}

				if ((this.source.Flags & PainterFlags.MaskExternal) == 0) {
					rOut = imageBorder.OffsetBounds(ref rc, ref this.source.LabelBounds);
					if (parentFlags == 0)
						imageBorder.TryAdjustBounds(ref rc, true, this.source);
				} else if (parentFlags != 0) {
					imageBorder.TryAdjustBounds(ref rc, true, this.source);
				}
				break;

			case AdornmentItem.Margins:
				this.RecalcMargins(ref rc, ref rOut, (DockArea)parentFlags);
				break;

			case AdornmentItem.Internal:
				if ((this.source.Flags & PainterFlags.InternalRect) != 0)
					this.RecalcInternalRect(ref rc);
				break;
			}
		}

		/// <summary>
		/// Vertical docks report the Top and Height of ValueBounds; horizontal docks report Left
		/// and Width.
		/// </summary>
		void IAdornment.GetInternalOffset(IAdornment parent, DockArea dock, out int off, out int len) {
			if (AdornmentHelpers.IsVertical(dock)) {
				off = source.ValueBounds.Top;
				len = source.ValueBounds.Height;
			} else {
				off = source.ValueBounds.Left;
				len = source.ValueBounds.Width;
			}
		}

		/// <summary>
		/// CoveringItem is set in every case, and the other bits are added according to the
		/// painter's flags.
		/// </summary>
		AdornmentFlags IAdornment.Flags {
			get {
				AdornmentFlags	rslt = AdornmentFlags.CoveringItem; // default

				if ((this.source.Flags & PainterFlags.AdvancedDib) != 0)
					rslt |= AdornmentFlags.ContentsOnToItsBounds;

				if ((this.source.Flags & PainterFlags.MaskExternal) == 0)
					rslt |= AdornmentFlags.ResetOnClip;

				if ((this.source.Flags & PainterFlags.InternalLine) != 0)
					rslt |= AdornmentFlags.IgnorePartialReset;

				return rslt;
			}
		}

		IAdornmentHost IAdornment.Host {
			get {
				return this.host;
			}
			// value is dereferenced directly to read FrameAmbient, so the host assigned here must
			// be non-null.
			set {
				this.host = value;

				imageBorder.FrameAmbient	= value.FrameAmbient;
				this.RecalcLayout();
			}
		}

		/// <summary>
		/// Tells the host which element color backs the border. Without a host it does nothing;
		/// SetBorder and the Host setter both call it.
		/// </summary>
		void RecalcLayout() {
			// sync background color.
			if (this.host == null)
				return;

			ElementColor color = default(ElementColor);
			// Both bits of BackgroundColorFlags must be set. With either one missing, a default
			// ElementColor is sent, which leaves the background untied from the border color.
			if ((this.source.Flags & BackgroundColorFlags) == BackgroundColorFlags)
				color = this.source.BorderColorSource;

			this.host.SetElementInfo(AdornmentElement.Background, color);
		}

		/// <summary>
		/// Draws top, left, right, then bottom, because each step uses earlier measurements. Each
		/// side starts below its top corner and ends above its bottom corner: with rc height 100,
		/// top-left 12 and bottom-left 10, the left edge starts at Top+12 and is 78 tall.
		/// TopThickness from the first pass then limits how high the bottom pieces may rise.
		/// </summary>
		private void PaintEdges(ref PaintInfo pi, ref Rectangle rc, ref EdgeLayout r) {
			Rectangle rcSide = new Rectangle(0, 0, 0, 0);

			imageBorder.AdjustBounds(ref rc, this.source);

			int leftHeight, rightHeight;
			this.DrawHorizontalEdge(ref pi, ref rc, ref r, r.TopLeft, r.TopEdge, r.TopRight, out leftHeight, out rightHeight);
			r.TopThickness = Math.Max(leftHeight, rightHeight);

			// left side
			rcSide.X = rc.Left;
			rcSide.Y = rc.Top + leftHeight;
			rcSide.Height = rc.Height - (leftHeight + imageBorder.MeasurePart(r.BottomLeft).Height);
			int topOffset = this.DrawVerticalEdge(ref pi, ref rcSide, r.LeftEdge);

			// right side
			rcSide.X = rc.Right;
			rcSide.Y = rc.Top + rightHeight;
			rcSide.Height = rc.Height - (rightHeight + imageBorder.MeasurePart(r.BottomRight).Height);
			this.DrawVerticalEdge(ref pi, ref rcSide, r.RightEdge);

			leftHeight += topOffset;
			// Inset is the top-left corner height plus the left edge part height, and the bottom
			// edge is aligned to rc.Bottom.
			r.Inset = leftHeight;
			r.Baseline = rc.Bottom;
			this.DrawHorizontalEdge(ref pi, ref rc, ref r, r.BottomLeft, r.BottomEdge, r.BottomRight, out leftHeight, out rightHeight);
			r.BottomThickness = Math.Max(leftHeight, rightHeight);
		}

		/// <summary>
		/// Fills an optional gradient, tints the layout, shrinks rc to the skin, paints the
		/// external color into the outer margins, fills the background, draws the edges and layers,
		/// and finally leaves rc as the content area. renderLayers is false when PaintMargins calls
		/// this.
		/// </summary>
		private void PaintBackground(ref AdornmentInfo ai, ref PaintInfo pi, ref Rectangle rc, bool renderLayers) {
			Rectangle	rcOuter	= rc;
			IGraphicsEx	gx		= pi.gx;
			Rectangle	rBack;

			if ((this.source.Flags & PainterFlags.GradientList) != 0) {
				Rectangle[] stops = imageBorder.LayoutParts(this.source.Stops, rc);
				if (stops != null) {
					Color colorFrom;
					// The gradient starts at the fallback color when one is set, otherwise at the
					// ambient color of BorderColorSource, and it ends at the ambient
					// GradientElementColor.
					if (imageBorder.FallbackColor.IsEmpty)
						colorFrom = ((IAmbientDisplay)imageBorder.FrameAmbient).GetElementColor(this.source.BorderColorSource);
					else
						colorFrom = imageBorder.FallbackColor;
					Color colorTo = ((IAmbientDisplay)imageBorder.FrameAmbient).GetElementColor(this.source.GradientElementColor);
					Brush gradientBrush = new LinearGradientBrush(rcOuter, colorFrom, colorTo, this.source.GradientMode);
					pi.gx.FillRectangles(gradientBrush, stops);
					gradientBrush.Dispose();
				}
			}

			imageBorder.SetTint(this.source, ai.clrExternal);
			imageBorder.AdjustBounds(ref rc, this.source);
			// diffX and diffY hold how much AdjustBounds trimmed; if it narrowed 200 to 190, the
			// right strip is widened by 10 and starts 10 further left, so the trimmed area is
			// still covered.
			int diffX = rcOuter.Width - rc.Width;
			int diffY = rcOuter.Height - rc.Height;

			// A Transparent external color skips both the outer fills and the external corners.
			if (ai.clrExternal != Color.Transparent) {
				Brush		clrBrush	= new SolidBrush(ai.clrExternal);
				Rectangle	outer		= this.source.OuterBounds;

				// Each side is filled only where the skin's outer bounds give it a nonzero size.
				if (outer.Top != 0)
					gx.FillRectangle(clrBrush, new Rectangle(rcOuter.Left, rcOuter.Top, rcOuter.Width, outer.Top));

				if (outer.Left != 0)
					gx.FillRectangle(clrBrush, new Rectangle(rcOuter.Left, rcOuter.Top, outer.Left, rcOuter.Height));

				if (outer.Height != 0)
					gx.FillRectangle(clrBrush, new Rectangle(rcOuter.Left, rcOuter.Bottom - outer.Height - diffY, rcOuter.Width, outer.Height + diffY));

				if (outer.Width != 0)
					gx.FillRectangle(clrBrush, new Rectangle(rcOuter.Right - outer.Width - diffX, rcOuter.Top, outer.Width + diffX, rcOuter.Height));

				clrBrush.Dispose();

				if ((this.source.Flags & PainterFlags.ExternalCorners) != 0)
					imageBorder.PaintBorder(ref pi, ref rcOuter);
			}

			rBack = imageBorder.OffsetBounds(ref rc, ref this.source.LabelBounds);
			if (!ai.bNoBack) {
				// If both infos use the same back adornment, one fill is made. Otherwise a clrBack
				// that is not fully opaque first gets an underlay from ai's adornment, and one
				// with nonzero alpha is filled with pi's; opaque colors get only the second fill
				// and fully transparent ones only the first.
				if (ai.adornmentBack == pi.adornmentBack) {
					AdornmentHelpers.FillBackground(ref pi, ref rBack, pi.adornmentBack, ai.clrBack);
				} else {
					if (ai.clrBack.A != 255)
						AdornmentHelpers.FillBackground(ref pi, ref rBack, ai.adornmentBack, ai.clrBack);
					if (ai.clrBack.A != 0)
						AdornmentHelpers.FillBackground(ref pi, ref rBack, pi.adornmentBack, ai.clrBack);
				}
			}
			// PaintMargins later carves margin strips out of ai.rBack and shifts it inward, so
			// Default must be painted on the same info before Margins.
			ai.rBack = rBack;

			// The outer frame uses the outer corner and middle pieces, with no extent tracking.
			EdgeLayout r = new EdgeLayout();
			r.Flags			= 0;
			r.Inset			= 0;
			r.Baseline		= rc.Top;
			r.BackColor		= ai.clrBack;
			r.ExternalColor	= ai.clrExternal;
			r.TopLeft		= CornerPlacement.TopLeft;
			r.TopEdge		= CornerPlacement.TopMiddle;
			r.TopRight		= CornerPlacement.TopRight;
			r.BottomLeft	= CornerPlacement.BottomLeft;
			r.BottomEdge	= CornerPlacement.BottomMiddle;
			r.BottomRight	= CornerPlacement.BottomRight;
			r.LeftEdge		= CornerPlacement.MiddleLeft;
			r.RightEdge		= CornerPlacement.MiddleRight;
			this.PaintEdges(ref pi, ref rc, ref r);

			if (renderLayers && (ai.host != null) && (this.source.Layers != null)) {
				foreach (ElementAdornment layer in this.source.Layers)
					layer.RenderInto(ai.host, pi.gx, ref rc);
			}

			imageBorder.TryAdjustBounds(ref rc, false, this.source);
		}

		/// <summary>
		/// With MaskExternal, a strip of Indent (vertical) or Spacing (horizontal) is cut from rc,
		/// filled with the external color, and the rest is painted as a full background without
		/// layers. Otherwise the margin's share of ai.rBack is filled and removed from it,
		/// separator pieces are drawn unless bNoAdornment is set, and rc shrinks by
		/// ValueBounds.Width or TitleBounds.Height.
		/// </summary>
		private void PaintMargins(ref PaintInfo pi, ref Rectangle rc, DockArea dock, ref AdornmentInfo ai) {
			Rectangle	rect;

			if ((this.source.Flags & PainterFlags.MaskExternal) != 0) {
				int size;
				int pos;

				if (AdornmentHelpers.IsVertical(dock)) {
					size = this.source.Indent;
					rc.Width -= size;
					// For Right the strip is taken from rc's left side and rc moves right; for
					// Left the strip is taken from rc's right side.
					if (dock == DockArea.Right) {
						pos = rc.X;
						rc.X += size;
					} else
						pos = rc.Right;
					rect = new Rectangle(pos, rc.Y, size, rc.Height);
				} else {
					size = this.source.Spacing;
					rc.Height -= size;
					if (dock == DockArea.Bottom) {
						pos = rc.Y;
						rc.Y += size;
					} else
						pos = rc.Bottom;
					rect = new Rectangle(rc.X, pos, rc.Width, size);
				}

				AdornmentHelpers.FillBackground(ref pi, ref rect, null, ai.clrExternal);
				this.PaintBackground(ref ai, ref pi, ref rc, false);
				return;
			}

			rect = ai.rBack;
			int shift;

			if (AdornmentHelpers.IsVertical(dock)) {
				if (dock == DockArea.Left) {
					// With InternalLine the width runs from rBack's left to rc's right: rBack at
					// 10 and rc spanning 10 to 50 give 40, so rBack moves right by 40 and narrows
					// by 40.
					if ((this.source.Flags & PainterFlags.InternalLine) != 0) {
						rect.Width = rc.Left - rect.Left + rc.Width;
						shift = rect.Width;
					} else {
						rect.Width = rect.Left - rc.Left + rc.Width;
						rect.Width += this.source.BorderBounds.Left;
						shift = rect.Width + this.source.ShadowBounds.Left;
					}
					ai.rBack.X += shift;
				} else {
					rect.Width = rect.Right - rc.Right + rc.Width - this.source.BorderBounds.Width;
					rect.X = ai.rBack.Right - rect.Width;
					shift = rect.Width + this.source.ShadowBounds.Width;
				}
				ai.rBack.Width -= shift;
			} else {
				if (dock == DockArea.Top) {
					if ((this.source.Flags & PainterFlags.InternalLine) != 0) {
						rect.Height = rc.Top - rect.Top + rc.Height;
						shift = rect.Height;
					} else {
						rect.Height = rect.Top - rc.Top + rc.Height;
						rect.Height += this.source.BorderBounds.Top;
						shift = rect.Height + this.source.ShadowBounds.Top;
					}
					ai.rBack.Y += shift;
				} else {
					rect.Height = rect.Bottom - rc.Bottom + rc.Height - this.source.BorderBounds.Height;
					rect.Y = ai.rBack.Bottom - rect.Height;
					shift = rect.Height + this.source.ShadowBounds.Height;
				}
				ai.rBack.Height -= shift;
			}

			if (!ai.bNoBack)
				AdornmentHelpers.FillBackground(ref pi, ref rect, pi.adornmentBack, ai.clrBack);

			rect = rc;

			if (AdornmentHelpers.IsVertical(dock)) {
				if (!ai.bNoAdornment) {
					Size szTop		= imageBorder.MeasurePart(CornerPlacement.VerticalTop);
					Size szBottom	= imageBorder.MeasurePart(CornerPlacement.VerticalBottom);

					if (dock == DockArea.Left)
						rect.X = rect.Right - this.source.Indent;
					else
						rect.X += this.source.ValueBounds.Left;

					// top part
					rect.Y -= this.source.ValueBounds.Top;
					rect.Size = szTop;
					imageBorder.DrawSide(pi.gx, CornerPlacement.VerticalTop, ref rect);

					// middle part
					rect.Y += szTop.Height;
					// Middle height is rc's height extended by ValueBounds Top and Height, less
					// both caps: 100 + 4 + 4 - (6 + 6) = 96.
					rect.Height = rc.Height + this.source.ValueBounds.Top + this.source.ValueBounds.Height - (szTop.Height + szBottom.Height);
					Size szMiddle = imageBorder.MeasurePart(CornerPlacement.VerticalMiddle);
					rect.Width = szMiddle.Width;
					imageBorder.DrawSideRepeated(pi.gx, CornerPlacement.VerticalMiddle, ref rect, this.source.ClientBounds.Left, false);

					// bottom part
					rect.Y = rc.Bottom - szBottom.Height + this.source.ValueBounds.Height;
					rect.Size = szBottom;
					imageBorder.DrawSide(pi.gx, CornerPlacement.VerticalBottom, ref rect);
				}

				// For Right the width is removed from rc's left side by moving X; otherwise it is
				// removed from the right.
				int width = this.source.ValueBounds.Width;
				if (dock == DockArea.Right)
					rc.X += width;
				rc.Width -= width;
			} else {
				if (!ai.bNoAdornment) {
					Size szLeft		= imageBorder.MeasurePart(CornerPlacement.HorizontalLeft);
					Size szRight	= imageBorder.MeasurePart(CornerPlacement.HorizontalRight);

					if (dock == DockArea.Top)
						rect.Y = rect.Bottom - this.source.Spacing;
					else
						rect.Y += this.source.TitleBounds.Top;

					// left part
					rect.X -= this.source.TitleBounds.Left;
					rect.Size = szLeft;
					imageBorder.DrawSide(pi.gx, CornerPlacement.HorizontalLeft, ref rect);

					// middle part
					rect.X += szLeft.Width;
					rect.Width = rc.Width + this.source.TitleBounds.Left + this.source.TitleBounds.Width - (szLeft.Width + szRight.Width);
					Size szMiddle = imageBorder.MeasurePart(CornerPlacement.HorizontalMiddle);
					rect.Height = szMiddle.Height;
					// Horizontal separators mirror the vertical case, using TitleBounds in place
					// of ValueBounds and the left and right caps.
					imageBorder.DrawSideRepeated(pi.gx, CornerPlacement.HorizontalMiddle, ref rect, this.source.ClientBounds.Left, true);

					// right part
					rect.X = rc.Right - szRight.Width + this.source.TitleBounds.Width;
					rect.Size = szRight;
					imageBorder.DrawSide(pi.gx, CornerPlacement.HorizontalRight, ref rect);
				}

				int height = this.source.TitleBounds.Height;
				if (dock == DockArea.Bottom)
					rc.Y += height;
				rc.Height -= height;
			}
		}

		/// <summary>
		/// If the layout carries a nested adornment, that adornment draws instead, with
		/// ai.clrExternal temporarily swapped for the resolved border color and then restored.
		/// Otherwise an inner frame is drawn and rc is reduced to the inner content area.
		/// </summary>
		private void PaintInternalRect(ref PaintInfo pi, ref Rectangle rc, ref AdornmentInfo ai) {
			IAdornment	adornment	= imageBorder.Adornment;

			if (adornment != null) {
				Color clrExternal = ai.clrExternal;
				ai.clrExternal = imageBorder.ResolvedColor();
				adornment.Draw(AdornmentItem.Default, pi.gx, ref rc, ref ai, ref pi);
				ai.clrExternal = clrExternal;
				return;
			}

			imageBorder.AdjustBounds(ref rc, this.source);

			CornerPlacement	top, left, right, bottom;
			// InternalRectExtra selects the dedicated Extra edge pieces; without it the separator
			// middle pieces serve as the frame's edges.
			if ((this.source.Flags & PainterFlags.InternalRectExtra) != 0) {
				top		= CornerPlacement.ExtraTop;
				left	= CornerPlacement.ExtraLeft;
				right	= CornerPlacement.ExtraRight;
				bottom	= CornerPlacement.ExtraBottom;
			} else {
				top		= CornerPlacement.HorizontalMiddle;
				left	= CornerPlacement.VerticalMiddle;
				right	= CornerPlacement.VerticalMiddle;
				bottom	= CornerPlacement.HorizontalMiddle;
			}

			EdgeLayout r = new EdgeLayout();
			r.Flags = LayoutFlags.Interior;

			// The back color is filled only when it differs from the external color and is not
			// Transparent; that case also enables TrackExtent.
			bool fillBack = (ai.clrBack != ai.clrExternal) && (ai.clrBack != Color.Transparent);
			if (fillBack)
				r.Flags |= LayoutFlags.TrackExtent;

			r.Inset			= 0;
			r.Baseline		= rc.Top;
			r.BackColor		= ai.clrBack;
			r.ExternalColor	= ai.clrExternal;
			r.TopLeft		= CornerPlacement.InnerTopLeft;
			r.TopEdge		= top;
			r.TopRight		= CornerPlacement.InnerTopRight;
			r.BottomLeft	= CornerPlacement.InnerBottomLeft;
			r.BottomEdge	= bottom;
			r.BottomRight	= CornerPlacement.InnerBottomRight;
			r.LeftEdge		= left;
			r.RightEdge		= right;

			if (fillBack) {
				Rectangle[] segments = imageBorder.LayoutParts(this.source.Segments, rc);
				if (segments != null) {
					Brush clrBrush = new SolidBrush(ai.clrBack);
					pi.gx.FillRectangles(clrBrush, segments);
					clrBrush.Dispose();
				}
			}

			this.PaintEdges(ref pi, ref rc, ref r);
			this.RecalcInternalRect(ref rc);
		}

		/// <summary>
		/// Shrinks rcIn by the margin's inset (Indent or Spacing under MaskExternal, otherwise
		/// ValueBounds.Width or TitleBounds.Height) and rcExterior by the shadow on the docked
		/// side. For Right with inset 6 and shadow 2, rcIn.X grows by 6 as its width drops by 6,
		/// and rcExterior moves and narrows by 2.
		/// </summary>
		private void RecalcMargins(ref Rectangle rcIn, ref Rectangle rcExterior, DockArea dockArea) {
			int inOffset;
			int outOffset;
			bool maskExternal = (this.source.Flags & PainterFlags.MaskExternal) != 0;

			if (maskExternal)
				imageBorder.TryAdjustBounds(ref rcIn, true, this.source);

			if (AdornmentHelpers.IsVertical(dockArea)) {
				inOffset = maskExternal ? this.source.Indent : this.source.ValueBounds.Width;

				if (dockArea == DockArea.Right) {
					outOffset = this.source.ShadowBounds.Width;
					rcIn.X += inOffset;
					rcExterior.X += outOffset;
				} else
					outOffset = this.source.ShadowBounds.Left;

				rcIn.Width -= inOffset;
				rcExterior.Width -= outOffset;
			} else {
				inOffset = maskExternal ? this.source.Spacing : this.source.TitleBounds.Height;

				if (dockArea == DockArea.Bottom) {
					outOffset = this.source.ShadowBounds.Height;
					rcIn.Y += inOffset;
					rcExterior.Y += outOffset;
				} else
					outOffset = this.source.ShadowBounds.Top;

				rcIn.Height -= inOffset;
				rcExterior.Height -= outOffset;
			}
		}

		/// <summary>
		/// A nested adornment recalculates rc in place, and its out rectangle is discarded;
		/// otherwise rc is offset by the painter's MarginBounds.
		/// </summary>
		private void RecalcInternalRect(ref Rectangle rc) {
			IAdornment	adornment	= this.imageBorder.Adornment;

			if (adornment != null) {
				Rectangle	rect		= rc;
				adornment.RecalcLayout(AdornmentItem.Default, ref rc, ref rect, 0);
				return;
			}

			rc = imageBorder.OffsetBounds(ref rc, ref this.source.MarginBounds);
		}
	}
}
