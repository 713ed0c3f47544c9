// Stand-in for DevExpress.XtraEditors (with .Repository, .Controls, .Mask) and DevExpress.XtraTab:
// the editors and containers GalviVo's forms use, each on the nearest Windows Forms control.
// Editors keep their value, raise their change events when it is set in code (not while their
// Properties are between BeginInit and EndInit), and take their Properties when these change.
using System;
using System.Collections.Generic;
using System.Collections.ObjectModel;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using DevExpress.Utils;
using DevExpress.XtraEditors.Controls;
using DevExpress.XtraEditors.Repository;

namespace DevExpress.XtraEditors.Controls
{
    public enum ButtonPredefines { Glyph, Combo }
    public enum BorderStyles { Default, NoBorder, Simple, Flat, HotFlat, UltraFlat, Style3D, Office2003 }

    public class EditorButton
    {
        public EditorButton() { }
        public EditorButton(ButtonPredefines kind) { Kind = kind; }
        public ButtonPredefines Kind { get; set; }
    }

    public class RadioGroupItem
    {
        public RadioGroupItem(object value, string description) { Value = value; Description = description; }
        public object Value { get; set; }
        public string Description { get; set; }
    }

    public class RadioGroupItemCollection : Collection<RadioGroupItem>
    {
        internal Action Changed;
        public void AddRange(RadioGroupItem[] items) { foreach (var i in items) Add(i); }
        protected override void InsertItem(int index, RadioGroupItem item) { base.InsertItem(index, item); Changed?.Invoke(); }
    }
}

namespace DevExpress.XtraEditors.Mask
{
    public class MaskProperties
    {
        public string EditMask { get; set; } = "";
        public bool UseMaskAsDisplayFormat { get; set; }
    }
}

namespace DevExpress.XtraEditors.Repository
{
    public enum ScrollThumbStyle { Rectangle, ArrowDownRight }

    // Editor settings; the owning editor takes them over on EndInit and on each change made outside init.
    public class RepositoryItem : ISupportInitialize
    {
        int loading, maxLength;
        bool readOnly;
        internal Action Changed;
        public string Name { get; set; }
        public bool AutoHeight { get; set; } = true;
        public bool ReadOnly { get => readOnly; set { readOnly = value; OnChanged(); } }
        public int MaxLength { get => maxLength; set { maxLength = value; OnChanged(); } }
        public AppearanceObject Appearance { get; } = new AppearanceObject();
        public List<EditorButton> Buttons { get; } = new List<EditorButton>();
        internal bool IsLoading => loading > 0;
        public void BeginInit() => loading++;
        public void EndInit() { loading = Math.Max(0, loading - 1); OnChanged(); }
        protected void OnChanged() { if (loading == 0) Changed?.Invoke(); }
    }

    public class RepositoryItemTextEdit : RepositoryItem { }
    public class RepositoryItemColorEdit : RepositoryItem { }

    public class RepositoryItemCheckEdit : RepositoryItem
    {
        internal string caption = "";
        public string Caption { get => caption; set { caption = value; OnChanged(); } }
    }

    public class RepositoryItemRadioGroup : RepositoryItem
    {
        public RepositoryItemRadioGroup() { Items.Changed = OnChanged; }
        public RadioGroupItemCollection Items { get; } = new RadioGroupItemCollection();
    }

    public class RepositoryItemSpinEdit : RepositoryItem
    {
        decimal increment = 1, maxValue, minValue;
        public FormatInfo DisplayFormat { get; } = new FormatInfo();
        public FormatInfo EditFormat { get; } = new FormatInfo();
        public Mask.MaskProperties Mask { get; } = new Mask.MaskProperties();
        public decimal Increment { get => increment; set { increment = value; OnChanged(); } }
        public decimal MaxValue { get => maxValue; set { maxValue = value; OnChanged(); } }
        public decimal MinValue { get => minValue; set { minValue = value; OnChanged(); } }
    }

    public class RepositoryItemZoomTrackBar : RepositoryItem
    {
        int minimum, maximum = 10;
        public int Minimum { get => minimum; set { minimum = value; OnChanged(); } }
        public int Maximum { get => maximum; set { maximum = value; OnChanged(); } }
        public ScrollThumbStyle ScrollThumbStyle { get; set; }
    }

    public class RepositoryItemProgressBar : RepositoryItem
    {
        int minimum, maximum = 100;
        public int Minimum { get => minimum; set { minimum = value; OnChanged(); } }
        public int Maximum { get => maximum; set { maximum = value; OnChanged(); } }
    }
}

namespace DevExpress.XtraEditors
{
    public enum LabelAutoSizeMode { Default, None, Horizontal, Vertical }
    public enum ImageLocation { Default, TopCenter, MiddleLeft, MiddleCenter, MiddleRight, BottomCenter }

    public class XtraForm : Form { }
    public class XtraUserControl : UserControl { }

    public static class XtraMessageBox
    {
        /// <summary>
        /// Both overloads show the standard Windows Forms message box rather than the skinned
        /// DevExpress dialog.
        /// </summary>
        public static DialogResult Show(string text, string caption, MessageBoxButtons buttons, MessageBoxIcon icon) =>
            MessageBox.Show(text, caption, buttons, icon);
        public static DialogResult Show(string text, string caption, MessageBoxButtons buttons, MessageBoxIcon icon, MessageBoxDefaultButton defaultButton) =>
            MessageBox.Show(text, caption, buttons, icon, defaultButton);
    }

    public class LabelControl : Label
    {
        LabelAutoSizeMode autoSizeMode;
        string toolTip;
        SuperToolTip superTip;
        public LabelControl() { AutoSize = true; }
        public AppearanceObject Appearance { get; } = new AppearanceObject();
        public LabelAutoSizeMode AutoSizeMode
        {
            get => autoSizeMode;
            set { autoSizeMode = value; AutoSize = value == LabelAutoSizeMode.Default || value == LabelAutoSizeMode.Horizontal; }
        }
        /// <summary>
        /// Stored only; no line is drawn here, unlike DevExpress, where LineVisible draws a line
        /// beside the label's text.
        /// </summary>
        public bool LineVisible { get; set; }
        public string ToolTip { get => toolTip; set { toolTip = value; Tips.Set(this, value); } }
        public SuperToolTip SuperTip { get => superTip; set { superTip = value; Tips.Set(this, value?.Text); } }

        protected override void OnCreateControl()
        {
            base.OnCreateControl();
            Appearance.ApplyTo(this);
            TextAlign = Appearance.Alignment(TextAlign);
        }

        // Mono draws no line of a label that is shorter than the line, and its fonts are taller than the
        // designers' 13 px: a label keeps at least the height of one line.
        protected override void SetBoundsCore(int x, int y, int width, int height, BoundsSpecified specified)
            => base.SetBoundsCore(x, y, width, Math.Max(height, PreferredHeight), specified);
    }

    // Text is the caption (Properties.Caption), EditValue the checked state.
    public class CheckEdit : CheckBox
    {
        public CheckEdit() { Properties.Changed = () => base.Text = Properties.caption; }
        public RepositoryItemCheckEdit Properties { get; } = new RepositoryItemCheckEdit();
        public override string Text { get => base.Text; set { base.Text = value; Properties.caption = value; } }
        public object EditValue { get => Checked; set => Checked = value != null && !(value is DBNull) && Convert.ToBoolean(value); }
        protected override void OnCheckedChanged(EventArgs e) { if (!Properties.IsLoading) base.OnCheckedChanged(e); }
        protected override void OnClick(EventArgs e) { if (!Properties.ReadOnly) base.OnClick(e); }
    }

    public class SimpleButton : Button
    {
        string toolTip;
        SuperToolTip superTip;
        public AppearanceObject Appearance { get; } = new AppearanceObject();
        public string ToolTip { get => toolTip; set { toolTip = value; Tips.Set(this, value); } }
        public SuperToolTip SuperTip { get => superTip; set { superTip = value; Tips.Set(this, value?.Text); } }
        /// <summary>
        /// ImageList and ImageLocation are only stored, so the button shows no image from them,
        /// unlike DevExpress.
        /// </summary>
        public new object ImageList { get; set; }
        public ImageLocation ImageLocation { get; set; }

        protected override void OnCreateControl()
        {
            base.OnCreateControl();
            Appearance.ApplyTo(this);
            TextAlign = Appearance.Alignment(TextAlign);
        }
    }

    public class GroupControl : GroupBox, ISupportInitialize
    {
        /// <summary>
        /// AppearanceCaption is never applied here, so the caption keeps the GroupBox's own font
        /// and colours, unlike DevExpress.
        /// </summary>
        public AppearanceObject AppearanceCaption { get; } = new AppearanceObject();
        public void BeginInit() { }
        public void EndInit() { }
    }

    public class PanelControl : Panel, ISupportInitialize
    {
        BorderStyles borderStyle;
        public PanelControl() { base.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle; }
        public AppearanceObject Appearance { get; } = new AppearanceObject();
        public new BorderStyles BorderStyle
        {
            get => borderStyle;
            set { borderStyle = value; base.BorderStyle = value == BorderStyles.NoBorder ? System.Windows.Forms.BorderStyle.None : System.Windows.Forms.BorderStyle.FixedSingle; }
        }
        public void BeginInit() { }
        public void EndInit() { }
        protected override void OnCreateControl() { base.OnCreateControl(); Appearance.ApplyTo(this); }
    }

    public class XtraScrollableControl : Panel
    {
        public XtraScrollableControl() { AutoScroll = true; }
    }

    // One radio button per item, stacked; EditValue is the Value of the checked item.
    public class RadioGroup : Panel
    {
        object editValue;
        int index = -1;
        bool syncing;
        public RadioGroup() { Properties.Changed = Build; }
        public RepositoryItemRadioGroup Properties { get; } = new RepositoryItemRadioGroup();
        public event EventHandler EditValueChanged;
        public event EventHandler SelectedIndexChanged;

        public object EditValue
        {
            get => editValue;
            set
            {
                if (Equals(editValue, value)) return;
                editValue = value;
                Check();
                int i = Properties.Items.Count - 1;
                while (i >= 0 && !Equals(Properties.Items[i].Value, value)) i--;
                bool moved = i != index;
                index = i;
                if (Properties.IsLoading) return;
                EditValueChanged?.Invoke(this, EventArgs.Empty);
                if (moved) SelectedIndexChanged?.Invoke(this, EventArgs.Empty);
            }
        }

        void Build()
        {
            if (Controls.Count == Properties.Items.Count) return;
            Controls.Clear();
            foreach (var item in Properties.Items)
            {
                var rb = new RadioButton { Text = item.Description, Tag = item };
                rb.CheckedChanged += (s, e) => { if (rb.Checked && !syncing) EditValue = item.Value; };
                Controls.Add(rb);
            }
            Check();
        }

        void Check()
        {
            syncing = true;
            foreach (RadioButton rb in Controls) rb.Checked = Equals(((RadioGroupItem)rb.Tag).Value, editValue);
            syncing = false;
        }

        protected override void OnLayout(LayoutEventArgs e)
        {
            base.OnLayout(e);
            int n = Controls.Count;
            for (int i = 0; i < n; i++) Controls[i].SetBounds(4, i * ClientSize.Height / n, ClientSize.Width - 8, ClientSize.Height / n);
        }

        protected override void OnCreateControl() { base.OnCreateControl(); Properties.Appearance.ApplyTo(this); }
    }

    // MinValue = MaxValue = 0 means no limits, as in the original; the decimals shown follow the values.
    public class SpinEdit : NumericUpDown
    {
        public SpinEdit() { Minimum = decimal.MinValue; Maximum = decimal.MaxValue; Properties.Changed = Apply; }
        public RepositoryItemSpinEdit Properties { get; } = new RepositoryItemSpinEdit();

        public object EditValue
        {
            get => Value;
            set
            {
                decimal d = value == null || value is DBNull ? 0 : Convert.ToDecimal(value);
                Places(d);
                Value = Math.Max(Minimum, Math.Min(Maximum, d));
            }
        }

        void Apply()
        {
            var p = Properties;
            bool free = p.MinValue == 0 && p.MaxValue == 0;
            Maximum = decimal.MaxValue;
            Minimum = free ? decimal.MinValue : p.MinValue;
            Maximum = free ? decimal.MaxValue : p.MaxValue;
            Increment = p.Increment;
            Places(p.Increment);
            Places(p.MinValue);
            int dot = p.DisplayFormat.FormatString.IndexOf('.');
            if (dot >= 0) DecimalPlaces = Math.Max(DecimalPlaces, p.DisplayFormat.FormatString.Length - dot - 1);
        }

        void Places(decimal d) => DecimalPlaces = Math.Max(DecimalPlaces, Math.Min(10, (decimal.GetBits(d)[3] >> 16) & 255));
    }

    public class TextEdit : TextBox
    {
        object editValue;
        bool quiet;
        /// <summary>
        /// A MaxLength of 0 becomes 32767, the TextBox default, whereas in DevExpress 0 means no
        /// limit.
        /// </summary>
        public TextEdit() { Properties.Changed = () => { MaxLength = Properties.MaxLength > 0 ? Properties.MaxLength : 32767; ReadOnly = Properties.ReadOnly; }; }
        public RepositoryItemTextEdit Properties { get; } = new RepositoryItemTextEdit();
        public event EventHandler EditValueChanged;

        public object EditValue
        {
            get => editValue;
            set
            {
                if (Equals(editValue, value)) return;
                editValue = value;
                quiet = true;
                Text = Convert.ToString(value);
                quiet = false;
                if (!Properties.IsLoading) EditValueChanged?.Invoke(this, EventArgs.Empty);
            }
        }

        protected override void OnTextChanged(EventArgs e)
        {
            base.OnTextChanged(e);
            if (!quiet) EditValue = Text;
        }
    }

    public class MemoEdit : TextEdit
    {
        public MemoEdit() { Multiline = true; AcceptsReturn = true; ScrollBars = ScrollBars.Vertical; }
    }

    // A button showing the colour; a click picks another one.
    public class ColorEdit : Button
    {
        Color color;
        public RepositoryItemColorEdit Properties { get; } = new RepositoryItemColorEdit();

        public object EditValue
        {
            get => color;
            set
            {
                color = value is Color c ? c : Color.Empty;
                BackColor = color.A == 255 ? color : SystemColors.Control;
                Text = color.IsEmpty ? "" : color.Name;
            }
        }

        /// <summary>
        /// A click opens the system ColorDialog, whereas the DevExpress ColorEdit is a text editor
        /// with a drop-down palette.
        /// </summary>
        protected override void OnClick(EventArgs e)
        {
            base.OnClick(e);
            using (var d = new ColorDialog { Color = color })
                if (d.ShowDialog(this) == DialogResult.OK) EditValue = d.Color;
        }
    }

    public class ZoomTrackBarControl : TrackBar
    {
        public ZoomTrackBarControl()
        {
            AutoSize = false;
            TickStyle = TickStyle.None;
            Properties.Changed = () => { Minimum = Properties.Minimum; Maximum = Properties.Maximum; };
            // Mono's TrackBar raises ValueChanged without calling OnValueChanged.
            ValueChanged += (s, e) => { if (!Properties.IsLoading) EditValueChanged?.Invoke(this, e); };
        }
        public RepositoryItemZoomTrackBar Properties { get; } = new RepositoryItemZoomTrackBar();
        public event EventHandler EditValueChanged;
        public object EditValue { get => Value; set => Value = Convert.ToInt32(value); }
        public new int Value { get => base.Value; set => base.Value = Math.Max(Minimum, Math.Min(Maximum, value)); }
    }

    public class ProgressBarControl : ProgressBar
    {
        public ProgressBarControl() { Properties.Changed = () => { Minimum = Properties.Minimum; Maximum = Properties.Maximum; }; }
        public RepositoryItemProgressBar Properties { get; } = new RepositoryItemProgressBar();
        public int Position { get => Value; set => Value = Math.Max(Minimum, Math.Min(Maximum, value)); }
    }

    // Horizontal = True puts the panels side by side; Panel1 keeps its size (SplitterPosition) when the
    // control is resized; a hidden panel collapses and the other fills.
    public class SplitContainerControl : SplitContainer, ISupportInitialize
    {
        public SplitContainerControl()
        {
            FixedPanel = FixedPanel.Panel1;
            Panel1 = new SplitGroupPanel(this, base.Panel1, true);
            Panel2 = new SplitGroupPanel(this, base.Panel2, false);
        }
        public new SplitGroupPanel Panel1 { get; }
        public new SplitGroupPanel Panel2 { get; }
        public bool Horizontal { get => Orientation == Orientation.Vertical; set => Orientation = value ? Orientation.Vertical : Orientation.Horizontal; }
        public Image ContentImage { get; set; }
        public int SplitterPosition
        {
            get => SplitterDistance;
            set { try { SplitterDistance = value; } catch (ArgumentException) { } }
        }
        public new void BeginInit() { }
        public new void EndInit() { }
    }

    public class SplitGroupPanel : Panel
    {
        readonly SplitContainerControl owner;
        readonly bool first;

        internal SplitGroupPanel(SplitContainerControl owner, SplitterPanel host, bool first)
        {
            this.owner = owner;
            this.first = first;
            Dock = DockStyle.Fill;
            host.Controls.Add(this);
        }

        public int MinSize
        {
            get => first ? owner.Panel1MinSize : owner.Panel2MinSize;
            set { try { if (first) owner.Panel1MinSize = value; else owner.Panel2MinSize = value; } catch (ArgumentException) { } }
        }

        public new bool Visible
        {
            get => !(first ? owner.Panel1Collapsed : owner.Panel2Collapsed);
            set { if (first) owner.Panel1Collapsed = !value; else owner.Panel2Collapsed = !value; }
        }
    }
}

namespace DevExpress.XtraTab
{
    public class XtraTabControl : TabControl, ISupportInitialize
    {
        public XtraTabPage SelectedTabPage { get => SelectedTab as XtraTabPage; set => SelectedTab = value; }
        public void BeginInit() { }
        public void EndInit() { }
    }

    // A page that is not visible leaves its tab control and comes back at its old place.
    public class XtraTabPage : TabPage
    {
        bool pageVisible = true;
        TabControl owner;
        int index;

        public bool PageVisible
        {
            get => pageVisible;
            set
            {
                if (pageVisible == value) return;
                pageVisible = value;
                // Hiding removes the page from TabPages, so their count and indexes change. In
                // DevExpress, a page with PageVisible false stays in TabPages and only its tab is
                // hidden.
                if (!value && Parent is TabControl tc)
                {
                    owner = tc;
                    index = tc.TabPages.IndexOf(this);
                    tc.TabPages.Remove(this);
                }
                else if (value && owner != null) owner.TabPages.Insert(Math.Min(index, owner.TabPages.Count), this);
            }
        }
    }
}
