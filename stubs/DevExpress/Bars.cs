// Stand-in for DevExpress.XtraBars and DevExpress.XtraBars.Docking: a BarManager shows each bar as a
// ToolStrip inside the matching BarDockControl (or on the form), its items as ToolStrip items that show
// their caption; a DockPanel is a Panel docked on the form whose Visibility shows or hides it.
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Linq;
using System.Windows.Forms;
using DevExpress.Utils;
using DevExpress.XtraEditors.Repository;

namespace DevExpress.XtraBars
{
    public enum BarCanDockStyle { None = 0, Floating = 1, Left = 2, Top = 4, Right = 8, Bottom = 16, Standalone = 32, All = 63 }
    public enum BarDockStyle { None, Left, Top, Right, Bottom, Standalone }
    public enum BarItemLinkAlignment { Default, Left, Right }
    public enum BarItemPaintStyle { Standard, Caption, CaptionInMenu, CaptionGlyph }
    public enum BarItemVisibility { Always, Never, OnlyInCustomizing, OnlyInRuntime }

    public class ItemClickEventArgs : EventArgs
    {
        public ItemClickEventArgs(BarItem item) { Item = item; }
        public BarItem Item { get; }
    }

    public class LinkPersistInfo
    {
        public LinkPersistInfo(BarItem item, bool beginGroup = false) { Item = item; BeginGroup = beginGroup; }
        public BarItem Item { get; }
        public bool BeginGroup { get; }
    }

    public class OptionsBar
    {
        public bool AllowQuickCustomization { get; set; } = true;
        public bool DrawDragBorder { get; set; } = true;
        public bool UseWholeRow { get; set; }
    }

    public class Bar
    {
        public string BarName { get; set; }
        public string Text { get; set; }
        public BarCanDockStyle CanDockStyle { get; set; }
        public BarDockStyle DockStyle { get; set; }
        public int DockCol { get; set; }
        public int DockRow { get; set; }
        public List<LinkPersistInfo> LinksPersistInfo { get; } = new List<LinkPersistInfo>();
        public OptionsBar OptionsBar { get; } = new OptionsBar();
    }

    public class BarDockControl : Control { }

    // Shows its bars when the designer ends its initialisation.
    public class BarManager : Component, ISupportInitialize
    {
        public BarManager() { }
        public BarManager(IContainer container) { container?.Add(this); }
        public List<Bar> Bars { get; } = new List<Bar>();
        public List<BarDockControl> DockControls { get; } = new List<BarDockControl>();
        public List<BarItem> Items { get; } = new List<BarItem>();
        public List<RepositoryItem> RepositoryItems { get; } = new List<RepositoryItem>();
        public Control Form { get; set; }
        public ImageCollection Images { get; set; }
        public ImageCollection LargeImages { get; set; }
        public int MaxItemId { get; set; }
        public Bar StatusBar { get; set; }
        public Docking.DockManager DockManager { get; set; }
        public void BeginInit() { }

        public void EndInit()
        {
            // DockRow, DockCol, CanDockStyle and OptionsBar are never read, so they have no effect
            // here, unlike DevExpress, which places bars by row and column.
            foreach (var bar in Bars)
            {
                var strip = new ToolStrip { Text = bar.Text, GripStyle = ToolStripGripStyle.Hidden, Dock = DockStyle.Fill };
                strip.Items.AddRange(BarItem.Views(bar.LinksPersistInfo, false));
                var dock = (DockStyle)Enum.Parse(typeof(DockStyle), bar.DockStyle == BarDockStyle.None ? "Top" : bar.DockStyle.ToString());
                Control host = DockControls.FirstOrDefault(d => d.Dock == dock);
                if (host == null) { strip.Dock = dock; host = Form; }
                host?.Controls.Add(strip);
            }
        }
    }

    // An item shows as one ToolStrip item per link, kept in step with Caption, Enabled and Checked.
    public class BarItem : Component
    {
        string caption = "";
        bool enabled = true;
        internal readonly List<ToolStripItem> views = new List<ToolStripItem>();
        public string Name { get; set; }
        public int Id { get; set; }
        public string Hint { get; set; }
        public int ImageIndex { get; set; } = -1;
        public int LargeImageIndex { get; set; } = -1;
        public BarItemPaintStyle PaintStyle { get; set; }
        public BarItemLinkAlignment Alignment { get; set; }
        BarItemVisibility visibility;
        public BarItemVisibility Visibility { get => visibility; set { visibility = value; Update(); } }
        public string Caption { get => caption; set { caption = value; Update(); } }
        public bool Enabled { get => enabled; set { enabled = value; Update(); } }
        public event EventHandler<ItemClickEventArgs> ItemClick;
        public void PerformClick() => OnClick();
        internal virtual void OnClick() => ItemClick?.Invoke(this, new ItemClickEventArgs(this));

        internal virtual ToolStripItem CreateView(bool inMenu)
        {
            // Views are never given an image, so ImageIndex, LargeImageIndex and PaintStyle have
            // no effect here, unlike DevExpress, which draws the glyph taken from the manager's
            // images.
            ToolStripItem v = inMenu ? new ToolStripMenuItem() : (ToolStripItem)new ToolStripButton();
            v.Click += (s, e) => OnClick();
            return v;
        }

        internal virtual void Update()
        {
            foreach (var v in views)
            {
                v.Text = caption;
                v.ToolTipText = Hint;
                v.Enabled = enabled;
                // Only Never hides a view. OnlyInCustomizing items still show at run time here,
                // whereas DevExpress shows them only while the bars are being customised.
                v.Visible = visibility != BarItemVisibility.Never;
            }
        }

        internal static ToolStripItem[] Views(List<LinkPersistInfo> links, bool inMenu)
        {
            var list = new List<ToolStripItem>();
            foreach (var l in links)
            {
                var v = l.Item.CreateView(inMenu);
                if (l.Item.Alignment == BarItemLinkAlignment.Right) v.Alignment = ToolStripItemAlignment.Right;
                if (l.BeginGroup && list.Count > 0)
                {
                    // The separator shows and hides with its item.
                    var sep = new ToolStripSeparator { Alignment = v.Alignment };
                    l.Item.views.Add(sep);
                    list.Add(sep);
                }
                l.Item.views.Add(v);
                l.Item.Update();
                list.Add(v);
            }
            return list.ToArray();
        }
    }

    public class BarButtonItem : BarItem { }

    // Checked set in code or by a click raises CheckedChanged (with ItemClickEventArgs, as in the original).
    public class BarCheckItem : BarItem
    {
        bool isChecked;
        public event EventHandler<ItemClickEventArgs> CheckedChanged;

        public bool Checked
        {
            get => isChecked;
            set
            {
                if (isChecked == value) return;
                isChecked = value;
                Update();
                CheckedChanged?.Invoke(this, new ItemClickEventArgs(this));
            }
        }

        internal override void OnClick() { Checked = !Checked; base.OnClick(); }

        internal override void Update()
        {
            base.Update();
            foreach (var v in views)
                if (v is ToolStripButton b) b.Checked = isChecked; else ((ToolStripMenuItem)v).Checked = isChecked;
        }
    }

    public class BarSubItem : BarItem
    {
        public List<LinkPersistInfo> LinksPersistInfo { get; } = new List<LinkPersistInfo>();

        internal override ToolStripItem CreateView(bool inMenu)
        {
            ToolStripDropDownItem v = inMenu ? new ToolStripMenuItem() : (ToolStripDropDownItem)new ToolStripDropDownButton();
            v.DropDownItems.AddRange(Views(LinksPersistInfo, true));
            return v;
        }
    }
}

namespace DevExpress.XtraBars.Docking
{
    public enum DockVisibility { Visible, Hidden, AutoHide }
    public enum DockingStyle { Float, Top, Bottom, Left, Right, Fill }

    public class VisibilityChangedEventArgs : EventArgs
    {
        public VisibilityChangedEventArgs(DockVisibility visibility) { Visibility = visibility; }
        public DockVisibility Visibility { get; }
    }

    public class DockManager : Component, ISupportInitialize
    {
        public DockManager() { }
        public DockManager(IContainer container) { container?.Add(this); }
        public Control Form { get; set; }
        public ImageCollection Images { get; set; }
        public List<DockPanel> RootPanels { get; } = new List<DockPanel>();
        public List<string> TopZIndexControls { get; } = new List<string>();
        public void BeginInit() { }
        public void EndInit() { }
    }

    /// <summary>
    /// These options are never read, so panels cannot be dragged, floated or maximised here, unlike
    /// DevExpress.
    /// </summary>
    public class DockPanelOptions
    {
        public bool AllowDockBottom { get; set; } = true;
        public bool AllowDockLeft { get; set; } = true;
        public bool AllowDockRight { get; set; } = true;
        public bool AllowDockTop { get; set; } = true;
        public bool AllowFloating { get; set; } = true;
        public bool FloatOnDblClick { get; set; } = true;
        public bool ShowMaximizeButton { get; set; } = true;
    }

    // The client area of a DockPanel.
    public class ControlContainer : Panel
    {
        public ControlContainer() { Dock = DockStyle.Fill; }
    }

    // A panel docked on its form, or (Dock = Fill) one of the panels stacked in a container panel:
    // the first one shown fills, the others keep their height at the bottom. Hidden hides the panel;
    // AutoHide shows it like Visible. A panel with a client area draws its caption above it.
    public class DockPanel : Panel
    {
        DockingStyle dock;
        DockVisibility visibility;
        public DockPanel() { SetStyle(ControlStyles.ResizeRedraw, true); }
        public Guid ID { get; set; }
        public bool FloatVertical { get; set; }
        public int ImageIndex { get; set; } = -1;
        public DockPanelOptions Options { get; } = new DockPanelOptions();
        public event EventHandler<VisibilityChangedEventArgs> VisibilityChanged;

        public new DockingStyle Dock
        {
            get => dock;
            set { dock = value; (Parent as DockPanel)?.Arrange(); if (!(Parent is DockPanel)) base.Dock = (DockStyle)Enum.Parse(typeof(DockStyle), value == DockingStyle.Float ? "None" : value.ToString()); }
        }

        public DockVisibility Visibility
        {
            get => visibility;
            set
            {
                if (visibility == value) return;
                visibility = value;
                Visible = value != DockVisibility.Hidden;
                (Parent as DockPanel)?.Arrange();
                VisibilityChanged?.Invoke(this, new VisibilityChangedEventArgs(value));
            }
        }

        void Arrange()
        {
            bool first = true;
            foreach (var p in Controls.OfType<DockPanel>().Where(p => p.visibility != DockVisibility.Hidden))
            {
                ((Control)p).Dock = first ? DockStyle.Fill : DockStyle.Bottom;
                first = false;
            }
            if (Controls.OfType<DockPanel>().Any()) Visible = !first;
        }

        protected override void OnControlAdded(ControlEventArgs e)
        {
            base.OnControlAdded(e);
            if (e.Control is ControlContainer) Padding = new Padding(2, Font.Height + 8, 2, 2);
            Arrange();
        }

        protected override void OnPaint(PaintEventArgs e)
        {
            base.OnPaint(e);
            if (Padding.Top == 0) return;
            e.Graphics.FillRectangle(SystemBrushes.ActiveCaption, 0, 0, Width, Padding.Top - 2);
            TextRenderer.DrawText(e.Graphics, Text, Font, new Point(4, 4), SystemColors.ActiveCaptionText);
        }
    }
}
