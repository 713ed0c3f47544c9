// Stand-in for DevExpress.Utils, DevExpress.LookAndFeel, DevExpress.Data and DevExpress.XtraReports.UI:
// appearances, image collections (blank placeholders), tool tips, formats, and a report that shows a
// print preview of a PrintDocument.
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Drawing.Printing;
using System.Globalization;
using System.Windows.Forms;

namespace DevExpress.Utils
{
    public enum HorzAlignment { Default, Near, Center, Far }
    public enum VertAlignment { Default, Top, Center, Bottom }
    public enum WordWrap { Default, Wrap, NoWrap }
    public enum Trimming { Default, None, Character, Word, EllipsisCharacter, EllipsisWord, EllipsisPath }
    public enum FormatType { None, Numeric, DateTime, Custom }
    public enum ToolTipType { Default, Standard, SuperTip }

    public class AppearanceOptions
    {
        public bool UseBackColor { get; set; }
        public bool UseFont { get; set; }
        public bool UseForeColor { get; set; }
        public bool UseTextOptions { get; set; }
    }

    public class TextOptions
    {
        public HorzAlignment HAlignment { get; set; }
        public VertAlignment VAlignment { get; set; }
        public WordWrap WordWrap { get; set; }
        public Trimming Trimming { get; set; }
    }

    public class AppearanceObject
    {
        public Color BackColor { get; set; }
        public Color ForeColor { get; set; }
        public Font Font { get; set; }
        public AppearanceOptions Options { get; } = new AppearanceOptions();
        public TextOptions TextOptions { get; } = new TextOptions();

        // Puts the colours and font on a control; a colour the control refuses (transparent) is left out.
        internal void ApplyTo(Control c)
        {
            try { if (!BackColor.IsEmpty) c.BackColor = BackColor; } catch (ArgumentException) { }
            if (!ForeColor.IsEmpty) c.ForeColor = ForeColor;
            if (Font != null) c.Font = Font;
        }

        internal ContentAlignment Alignment(ContentAlignment dflt)
        {
            int d = 0;
            while (1 << d < (int)dflt) d++;
            int col = TextOptions.HAlignment == HorzAlignment.Default ? d % 4 : (int)TextOptions.HAlignment - 1;
            int row = TextOptions.VAlignment == VertAlignment.Default ? d / 4 : (int)TextOptions.VAlignment - 1;
            return (ContentAlignment)(1 << (row * 4 + col));
        }
    }

    public class FormatInfo
    {
        public FormatType FormatType { get; set; }
        public string FormatString { get; set; } = "";

        internal string Format(object v)
        {
            if (string.IsNullOrEmpty(FormatString) || v == null || v is DBNull) return null;
            return string.Format(FormatString.Contains("{") ? FormatString : "{0:" + FormatString + "}", v);
        }
    }

    // The designers read ImageStream from form resources; a blank placeholder converts from any string.
    [TypeConverter(typeof(ImageCollectionStreamerConverter))]
    public class ImageCollectionStreamer { }

    public class ImageCollectionStreamerConverter : TypeConverter
    {
        public override bool CanConvertFrom(ITypeDescriptorContext context, Type sourceType) => sourceType == typeof(string);
        public override object ConvertFrom(ITypeDescriptorContext context, CultureInfo culture, object value) => new ImageCollectionStreamer();
    }

    public class ImageCollectionImages : List<Image>
    {
        readonly ImageCollection owner;
        readonly Dictionary<int, string> keys = new Dictionary<int, string>();
        internal ImageCollectionImages(ImageCollection owner) { this.owner = owner; }

        // Each named slot holds a blank image of the collection's size.
        public void SetKeyName(int index, string name)
        {
            while (Count <= index) Add(new Bitmap(owner.ImageSize.Width, owner.ImageSize.Height));
            keys[index] = name;
        }
    }

    public class ImageCollection : Component, ISupportInitialize
    {
        public ImageCollection() { Images = new ImageCollectionImages(this); }
        public ImageCollection(IContainer container) : this() { container?.Add(this); }
        public Size ImageSize { get; set; } = new Size(16, 16);
        public ImageCollectionStreamer ImageStream { get; set; }
        public ImageCollectionImages Images { get; }
        public void BeginInit() { }
        public void EndInit() { }
    }

    public class ToolTipController : Component
    {
        public ToolTipController() { }
        public ToolTipController(IContainer container) { container?.Add(this); }
        public int AutoPopDelay { get; set; }
        public int InitialDelay { get; set; }
        public bool Rounded { get; set; }
        public bool ShowBeak { get; set; }
        public ToolTipType ToolTipType { get; set; }
    }

    public class BaseToolTipItem
    {
        public string Text { get; set; } = "";
        public int LeftIndent { get; set; }
    }
    public class ToolTipTitleItem : BaseToolTipItem { }
    public class ToolTipItem : BaseToolTipItem { }
    public class ToolTipSeparatorItem : BaseToolTipItem { }

    public class SuperToolTip
    {
        public List<BaseToolTipItem> Items { get; } = new List<BaseToolTipItem>();
        internal string Text => string.Join(Environment.NewLine, Items.ConvertAll(i => i.Text)).Trim();
    }

    // One ToolTip serves every control that shows a ToolTip or SuperTip.
    internal static class Tips
    {
        static ToolTip tip;
        internal static void Set(Control c, string text) => (tip ?? (tip = new ToolTip())).SetToolTip(c, text);
    }
}

namespace DevExpress.LookAndFeel
{
    public enum LookAndFeelStyle { Flat, UltraFlat, Style3D, Office2003, WindowsXP, Skin }

    public class UserLookAndFeel
    {
        public string SkinName { get; set; } = "";
        public LookAndFeelStyle Style { get; set; }
    }
}

namespace DevExpress.Data
{
    public enum ColumnSortOrder { None, Ascending, Descending }
}

namespace DevExpress.XtraReports.UI
{
    // A report over a PrintDocument: the preview shows the pages its PrintPage handler draws (under Mono
    // this needs an installed printer, as on Windows).
    public class XtraReport : Component
    {
        public XtraReport() { }
        public XtraReport(PrintDocument document) { Document = document; }
        public PrintDocument Document { get; set; }

        public void ShowPreviewDialog()
        {
            // Mono's preview draws each page on a bitmap of the paper's upright size: a landscape page is
            // given as upright paper of the turned size.
            PageSettings ps = Document.DefaultPageSettings;
            if (ps.Landscape) { ps.PaperSize = new PaperSize(ps.PaperSize.PaperName, ps.PaperSize.Height, ps.PaperSize.Width); ps.Landscape = false; }
            using (var d = new PrintPreviewDialog { Document = Document, WindowState = FormWindowState.Maximized })
                d.ShowDialog();
        }
    }
}
