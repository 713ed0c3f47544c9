/*
 * Paints a single border around or along one side of a rectangle, either as a flat colour line or
 * as a raised, sunken, etched or bump bevel. A host attaches itself through the Host property, and
 * setting Color, Type or InternalOpposite then calls the host's OnAdornmentDirty. RecalcLayout
 * reserves the space the border takes and Draw paints it. Both turn the chosen style into core
 * border bits with GetCoreBorderType and into edge flags with CalcEdgeFlags, so the two must stay
 * in step. Serialize writes only the three style fields, never the host reference.
 */
using DravoTec.WinForms.Internal;
using DravoTec.WinForms;
using System;
using System.Drawing;
using System.ComponentModel;
namespace DravoTec.WinForms.Adornments
{
  [TypeConverter(typeof(SimpleBorderTypeConverter))]
  public sealed class SimpleBorder : MarshalByRefObject, IAdornment, IPersistable, IBorderAdornment
  {

    /// <summary>
    /// With None, Draw skips the edges and RecalcLayout leaves the rectangle unchanged.
    /// </summary>
    private SimpleBorderType FType;
    /// <summary>
    /// Color.Empty means unset: the Color getter then falls back to the host's base colour, and
    /// ShouldSerializeColor skips it.
    /// </summary>
    private Color FColor;
    /// <summary>
    /// When true, the Internal item paints and reserves one ring of the opposite bevel instead of
    /// two rings.
    /// </summary>
    private bool FInternalOpposite;
    /// <summary>
    /// The host sets this through IAdornment.Host; while it is null, the setters only store their
    /// value.
    /// </summary>
    private IAdornmentHost FHost;
    /// <summary>
    /// Defaults to a flat Color border with an empty colour, so once attached it takes the host's
    /// base colour.
    /// </summary>
    public SimpleBorder() : this(SimpleBorderType.Color)
    {
    }

    public SimpleBorder(SimpleBorderType type, Color clr)
    {
      FType = type;
      FColor = clr;
    }

    public SimpleBorder(SimpleBorderType type) : this(type, Color.Empty)
    {
    }

    /// <summary>
    /// The same calls serve both load and save, reading or writing each value by key; Type defaults
    /// to Color and InternalOpposite to false.
    /// </summary>
    void IPersistable.Serialize(bool load, IPersistBase pb)
    {
      FType = (SimpleBorderType) pb.Serialize("Type", FType, SimpleBorderType.Color);
      pb.Serialize("Color", ref FColor);
      pb.Serialize("InternalOpposite", ref FInternalOpposite, false);
    }

    AdornmentFlags IAdornment.Flags
    {
      get
      {
        // Every style reports adBorder; styles whose enum value is at most Light also report
        // adSinglePixel.
        AdornmentFlags adornmentFlags = AdornmentFlags.adBorder;
        if (FType <= SimpleBorderType.Light)
          adornmentFlags |= AdornmentFlags.adSinglePixel;
        return adornmentFlags;
      }
    }

    [Browsable(false), EditorBrowsable(EditorBrowsableState.Never)]
    public string AssemblyName
    {
      get
      {
        // Assignments to this property are ignored.
        return GetType().Assembly.GetName().Name;
      }
      set
      {
      }
    }

    IAdornmentHost IAdornment.Host
    {
      get
      {
        return FHost;
      }
      set
      {
        FHost = value;
      }
    }

    [EldevexDescription("SimpleBorder.Color"), NotifyParentProperty(true), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
    public Color Color
    {
      get
      {
        // Returns the stored colour while detached or when one is set. Only an attached border
        // with an empty colour asks the host frame for its base element colour, which requires
        // FrameAmbient to implement IAmbientDisplay.
        return FHost == null || !FColor.IsEmpty ? FColor : ((IAmbientDisplay) FHost.FrameAmbient).GetElementColor(ElementColor.Base);
      }
      set
      {
        FColor = value;
        if (FHost == null)
          return;
        // A colour change passes false, false, while Type and InternalOpposite changes, which
        // alter the border's thickness, pass true, true.
        FHost.OnAdornmentDirty(false, false);
      }
    }

    [EldevexDescription("SimpleBorder.InternalOpposite"), DefaultValue(false)]
    public bool InternalOpposite
    {
      get
      {
        return FInternalOpposite;
      }
      set
      {
        FInternalOpposite = value;
        if (FHost == null)
          return;
        FHost.OnAdornmentDirty(true, true);
      }
    }

    [EldevexDescription("SimpleBorder.Type"), NotifyParentProperty(true), DefaultValue(SimpleBorderType.Color), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
    public SimpleBorderType Type
    {
      get
      {
        return FType;
      }
      set
      {
        FType = value;
        if (FHost == null)
          return;
        FHost.OnAdornmentDirty(true, true);
      }
    }

    [EditorBrowsable(EditorBrowsableState.Never)]
    public bool ShouldSerializeColor()
    {
      // Persists the colour only when one is set, so an empty colour keeps following the host.
      return !FColor.IsEmpty;
    }

    public void Draw(Graphics g, Rectangle r, Color clrExternal)
    {
      // Paints all four edges through the Default item; clrExternal is used when no colour
      // resolves, and bNoBack leaves the background alone.
      GraphicsEx gx = new GraphicsEx(g);
      AdornmentInfo ai = new AdornmentInfo();
      ai.clrExternal = clrExternal;
      ai.bNoBack = true;
      PaintInfo pi = new PaintInfo();
      pi.adornment = this;
      pi.gx = gx;
      ((IAdornment) this).Draw(AdornmentItem.Default, gx, ref r, ref ai, ref pi);
      // g belongs to the caller, so the wrapper drops its reference once drawing ends.
      gx.Graphics = null;
    }

    AdornmentFlags IAdornment.Draw(AdornmentItem item, IGraphicsEx gx, ref Rectangle r, ref AdornmentInfo ai, ref PaintInfo pi)
    {
      if (FType != SimpleBorderType.None)
      {
        // nParam carries the dock side, which only affects the edge flags and the strip placement
        // for the Margins item.
        DockArea dock = (DockArea) ai.nParam;
        BorderCoreFlag flags = this.CalcEdgeFlags(item, dock);
        BorderCoreType type = this.GetCoreBorderType();
        Color color = this.Color;
        // The colour can still be empty here, for example when the border is detached and no
        // colour was set.
        if (color.IsEmpty)
          color = ai.clrExternal;
        switch (item)
        {
          case AdornmentItem.Default:
            SimpleBorderCore.DrawEdge(gx, ref r, type, flags, color, false);
            break;
          // Draws a strip of the border's thickness along the docked side, then removes that
          // thickness from r so later items paint inside it.
          case AdornmentItem.Margins:
          {
            Rectangle inset = new Rectangle(0, 0, 0, 0);
            Rectangle strip = r;
            bool widen = true;
            int width;
            int height;
            // Etched and Bump never swap and are not lengthened by the outside adornment; other
            // bevels swap, and flat borders do not.
            if (type == (BorderCoreType.RaisedInner | BorderCoreType.SunkenOuter) || type == (BorderCoreType.SunkenInner | BorderCoreType.RaisedOuter))
            {
              widen = false;
              flags &= ~BorderCoreFlag.Swap;
            }
            else if ((type & BorderCoreType.Flat) == 0)
              flags |= BorderCoreFlag.Swap;
            else
              flags &= ~BorderCoreFlag.Swap;
            // Measures from an empty rectangle, leaving the border's inset in Width and Height;
            // negating it gives the thickness.
            SimpleBorderCore.CalcEdge(ref inset, type, flags, true);
            width = -inset.Width;
            height = -inset.Height;
            // Left and Top docks put the strip at the far edge of r. With a thickness of 2 on r =
            // (10,0,100,50) docked Left, the strip is X 108, width 2.
            if (AdornmentHelpers.IsVertical(dock))
            {
              if (dock == DockArea.Left)
                strip.X = strip.Right - width;
              strip.Width = width;
            }
            else
            {
              if (dock == DockArea.Top)
                strip.Y = strip.Bottom - height;
              strip.Height = height;
            }
            // The strip is lengthened by the offsets the outside adornment reports for this dock.
            // For example, before 1 and after 1 on a vertical dock give Y - 1 and Height + 2.
            if (ai.adornmentOutside != null && widen)
            {
              int before;
              int after;
              ai.adornmentOutside.GetInternalOffset(this, dock, out before, out after);
              if (AdornmentHelpers.IsVertical(dock))
              {
                strip.Y -= before;
                strip.Height += before + after;
              }
              else
              {
                strip.X -= before;
                strip.Width += before + after;
              }
            }
            SimpleBorderCore.DrawEdge(gx, ref strip, type, flags, color, false);
            // Takes the strip off r. Right and Bottom docks move the origin past it, while Left
            // and Top only shorten r, so the earlier example leaves X 10 and width 98.
            if (AdornmentHelpers.IsVertical(dock))
            {
              if (dock == DockArea.Right)
                r.X += width;
              r.Width -= width;
            }
            else
            {
              if (dock == DockArea.Bottom)
                r.Y += height;
              r.Height -= height;
            }
            break;
          }
          case AdornmentItem.Internal:
          {
            // Non-flat borders draw the opposite bevel first and then the normal one, unless
            // InternalOpposite asks for the opposite bevel alone. Flat borders draw one ring.
            BorderCoreType typeOpposite = this.GetOppositeBorderType();
            if (FInternalOpposite)
              type = typeOpposite;
            else if ((type & BorderCoreType.Flat) == 0)
              SimpleBorderCore.DrawEdge(gx, ref r, typeOpposite, flags, color, false);
            SimpleBorderCore.DrawEdge(gx, ref r, type, flags, color, false);
            break;
          }
        }
      }
      // Background is painted only for internal dock borders whose colour differs from the outer
      // colour and is not transparent, and only when paintBar has DockBackground. The public Draw
      // sets bNoBack, so it depends on this too.
      bool bPaintBack = ai.dockBorder == DockBorder.Internal && ai.clrBack != ai.clrExternal && ai.clrBack != Color.Transparent;
      if (!ai.bNoBack || (bPaintBack && (pi.paintBar & PaintBar.DockBackground) != 0))
        AdornmentHelpers.FillBackground(ref pi, ref r, pi.adornmentBack, ai.clrBack);
      // The same flag is returned on every path.
      return AdornmentFlags.adNoAdjustNeeded;
    }

    void IAdornment.RecalcLayout(AdornmentItem item, ref Rectangle r, ref Rectangle rLayout, int nParam)
    {
      if (FType == SimpleBorderType.None)
        return;
      DockArea dock = (DockArea) nParam;
      BorderCoreFlag borderCoreFlag = this.CalcEdgeFlags(item, dock);
      BorderCoreType borderCoreType = this.GetCoreBorderType();
      Rectangle rectangle = r;
      // These Swap rules must match the ones in Draw's Margins case, or the space reserved here
      // will differ from the space painted.
      if (item == AdornmentItem.Margins && (borderCoreType == (BorderCoreType.RaisedInner | BorderCoreType.SunkenOuter) || borderCoreType == (BorderCoreType.SunkenInner | BorderCoreType.RaisedOuter) || (borderCoreType & BorderCoreType.Flat) != 0))
        borderCoreFlag &= ~BorderCoreFlag.Swap;
      // Shrinks r by the border's inset using the same edge flags Draw uses.
      SimpleBorderCore.CalcEdge(ref r, borderCoreType, borderCoreFlag, true);
      // For Left and Top docks, the original origin is restored, so the whole reserved thickness
      // comes off the far side, as in Draw's Margins strip.
      if (item == AdornmentItem.Margins)
      {
        if (dock == DockArea.Left)
          r.X = rectangle.X;
        else if (dock == DockArea.Top)
          r.Y = rectangle.Y;
      }
      else if (item == AdornmentItem.Internal && !FInternalOpposite && (borderCoreType & BorderCoreType.Flat) == 0)
        SimpleBorderCore.CalcEdge(ref r, borderCoreType, borderCoreFlag, true);
    }

    /// <summary>
    /// Draw reads these outputs as the before and after amounts for a margin border inside this
    /// one. Each Outer and Inner ring present adds one pixel, and horizontal docks get one less
    /// after. With both bits set, width is 2, and height is 1 on a horizontal dock.
    /// </summary>
    void IAdornment.GetInternalOffset(IAdornment adornment, DockArea dock, out int width, out int height)
    {
      this.CalcEdgeFlags(AdornmentItem.Margins, dock);
      BorderCoreType borderCoreType = this.GetCoreBorderType();
      width = 0;
      if ((borderCoreType & BorderCoreType.Outer) != 0)
        ++width;
      if ((borderCoreType & BorderCoreType.Inner) != 0)
        ++width;
      height = width;
      if (AdornmentHelpers.IsHorizontal(dock))
        --height;
    }

    /// <summary>
    /// Holds no resources of its own; the host reference is left as it is.
    /// </summary>
    void IDisposable.Dispose()
    {
    }

    public override string ToString()
    {
      // Returns fixed text whatever the style.
      return "Simple Border";
    }

    /// <summary>
    /// Items other than Margins get all four edges. Margins get only the two edges across the
    /// docked side, such as Left and Right for a Left or Right dock, so CalcEdge measures the
    /// strip's thickness. Adjust is set in every case.
    /// </summary>
    private BorderCoreFlag CalcEdgeFlags(AdornmentItem item, DockArea dock)
    {
      if (item != AdornmentItem.Margins)
        return BorderCoreFlag.Top | BorderCoreFlag.Left | BorderCoreFlag.Right | BorderCoreFlag.Bottom | BorderCoreFlag.Adjust;
      switch (dock)
      {
        case DockArea.Left:
          return BorderCoreFlag.Left | BorderCoreFlag.Right | BorderCoreFlag.Adjust;
        case DockArea.Top:
          return BorderCoreFlag.Top | BorderCoreFlag.Bottom | BorderCoreFlag.Adjust;
        case DockArea.Right:
          return BorderCoreFlag.Left | BorderCoreFlag.Right | BorderCoreFlag.Adjust;
        case DockArea.Bottom:
          return BorderCoreFlag.Top | BorderCoreFlag.Bottom | BorderCoreFlag.Adjust;
        default:
          return BorderCoreFlag.Top | BorderCoreFlag.Left | BorderCoreFlag.Right | BorderCoreFlag.Bottom | BorderCoreFlag.Adjust;
      }
    }

    private BorderCoreType GetCoreBorderType()
    {
      // None and any unlisted value give no bits, which leaves nothing to draw or reserve.
      switch (FType)
      {
        case SimpleBorderType.None:
          return 0;
        case SimpleBorderType.Color:
          return BorderCoreType.Outer | BorderCoreType.Flat;
        case SimpleBorderType.Dark:
          return BorderCoreType.DarkOuter;
        case SimpleBorderType.Light:
          return BorderCoreType.LightOuter;
        case SimpleBorderType.SunkenOuter:
          return BorderCoreType.SunkenOuter;
        case SimpleBorderType.SunkenInner:
          return BorderCoreType.SunkenInner;
        case SimpleBorderType.RaisedOuter:
          return BorderCoreType.RaisedOuter;
        case SimpleBorderType.RaisedInner:
          return BorderCoreType.RaisedInner;
        case SimpleBorderType.Raised:
          return BorderCoreType.RaisedInner | BorderCoreType.RaisedOuter;
        case SimpleBorderType.Etched:
          return BorderCoreType.RaisedInner | BorderCoreType.SunkenOuter;
        case SimpleBorderType.Bump:
          return BorderCoreType.SunkenInner | BorderCoreType.RaisedOuter;
        case SimpleBorderType.Sunken:
          return BorderCoreType.SunkenInner | BorderCoreType.SunkenOuter;
        default:
          return 0;
      }
    }

    private BorderCoreType GetOppositeBorderType()
    {
      // Same mapping with sunken and raised swapped ring by ring. Flat, Dark, Light, Etched and
      // Bump map to themselves, so the Internal item paints two identical rings for Etched and
      // Bump.
      switch (FType)
      {
        case SimpleBorderType.None:
          return 0;
        case SimpleBorderType.Color:
          return BorderCoreType.Outer | BorderCoreType.Flat;
        case SimpleBorderType.Dark:
          return BorderCoreType.DarkOuter;
        case SimpleBorderType.Light:
          return BorderCoreType.LightOuter;
        case SimpleBorderType.SunkenOuter:
          return BorderCoreType.RaisedOuter;
        case SimpleBorderType.SunkenInner:
          return BorderCoreType.RaisedInner;
        case SimpleBorderType.RaisedOuter:
          return BorderCoreType.SunkenOuter;
        case SimpleBorderType.RaisedInner:
          return BorderCoreType.SunkenInner;
        case SimpleBorderType.Raised:
          return BorderCoreType.SunkenInner | BorderCoreType.SunkenOuter;
        case SimpleBorderType.Etched:
          return BorderCoreType.RaisedInner | BorderCoreType.SunkenOuter;
        case SimpleBorderType.Bump:
          return BorderCoreType.SunkenInner | BorderCoreType.RaisedOuter;
        case SimpleBorderType.Sunken:
          return BorderCoreType.RaisedInner | BorderCoreType.RaisedOuter;
        default:
          return 0;
      }
    }
  }
}
