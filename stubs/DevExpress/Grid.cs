// Stand-in for DevExpress.XtraGrid: GridControl is a DataGridView that shows its main view; GridView is
// the non-visual view over a DataView of the bound DataTable. A row handle is the row's index in that
// (sorted, filtered) DataView, so handles follow the sort; GetDataRow gives the live DataRow.
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Data;
using System.IO;
using System.Linq;
using System.Text;
using System.Windows.Forms;
using DevExpress.Data;
using DevExpress.LookAndFeel;
using DevExpress.Utils;
using DevExpress.XtraGrid.Columns;
using DevExpress.XtraGrid.Views.Base;
using DevExpress.XtraGrid.Views.Grid;

namespace DevExpress.XtraGrid
{
    /// <summary>
    /// GridControl here is a DataGridView whose columns and rows come from its GridView, unlike
    /// DevExpress, where GridControl is its own control that its views paint and is not a
    /// DataGridView.
    /// </summary>
    public class GridControl : DataGridView, ISupportInitialize
    {
        BaseView mainView;
        object dataSource;

        public GridControl()
        {
            AutoGenerateColumns = false;
            AllowUserToAddRows = false;
            AllowUserToDeleteRows = false;
            SelectionMode = DataGridViewSelectionMode.FullRowSelect;
            MultiSelect = false;
            CurrentCellChanged += (s, e) => { if (ContainsFocus && CurrentCell != null) View?.FocusFromGrid(CurrentCell.RowIndex); };
            DataBindingComplete += (s, e) => View?.PushFocus();
            // A ticked check box reaches its DataRow at once, not only when the row is left.
            CurrentCellDirtyStateChanged += (s, e) => { if (CurrentCell is DataGridViewCheckBoxCell) CommitEdit(DataGridViewDataErrorContexts.Commit); };
            Sorted += (s, e) => View?.SortedInGrid(SortedColumn?.Tag as GridColumn, SortOrder);
            CellFormatting += (s, e) =>
            {
                // A column's DisplayFormat applies whenever it has a format string, whatever its
                // FormatType, unlike DevExpress, where a FormatType of None leaves the value
                // unformatted.
                var text = (Columns[e.ColumnIndex].Tag as GridColumn)?.DisplayFormat.Format(e.Value);
                if (text != null) { e.Value = text; e.FormattingApplied = true; }
            };
        }

        GridView View => mainView as GridView;
        public UserLookAndFeel LookAndFeel { get; } = new UserLookAndFeel();
        public List<BaseView> ViewCollection { get; } = new List<BaseView>();

        public BaseView MainView
        {
            get => mainView;
            set { mainView = value; if (value != null && value.GridControl != this) value.GridControl = this; }
        }

        public BaseView DefaultView => MainView;

        public new object DataSource
        {
            get => dataSource;
            set { dataSource = value; ForceInitialize(); View.SetData(value); }
        }

        public void ForceInitialize() { if (mainView == null) MainView = new GridView(); }
        public void RefreshDataSource() => View?.RefreshData();
        public void BeginInit() => View?.BeginDataUpdate();
        public void EndInit() => View?.EndDataUpdate();

        // Shows the view's columns over its DataView.
        internal void Show(GridView v)
        {
            base.DataSource = null;
            Columns.Clear();
            if (v.Data == null) return;
            // Of the view's options only Editable, ShowIndicator and AllowSort reach the grid
            // here; appearances, grid lines, grouping, filtering and the group panel are ignored,
            // unlike DevExpress, which applies them.
            ReadOnly = !v.OptionsBehavior.Editable;
            RowHeadersVisible = v.OptionsView.ShowIndicator;
            foreach (var c in v.Columns)
            {
                DataGridViewColumn col = v.Data.Table.Columns[c.FieldName]?.DataType == typeof(bool)
                    ? new DataGridViewCheckBoxColumn() : (DataGridViewColumn)new DataGridViewTextBoxColumn();
                col.DataPropertyName = c.FieldName;
                col.Name = c.FieldName;
                col.Tag = c;
                col.SortMode = v.OptionsCustomization.AllowSort ? DataGridViewColumnSortMode.Automatic : DataGridViewColumnSortMode.NotSortable;
                c.col = col;
                Columns.Add(col);
                c.Show();
            }
            base.DataSource = v.Data;
        }
    }
}

namespace DevExpress.XtraGrid.Columns
{
    public class GridColumn
    {
        readonly GridView view;
        string caption;
        bool visible = true;
        int width = 75;
        ColumnSortOrder sortOrder;
        internal DataGridViewColumn col;

        /// <summary>
        /// Columns are made only by the view here, unlike DevExpress, whose GridColumn has a public
        /// constructor and can be built and added to Columns by hand.
        /// </summary>
        internal GridColumn(GridView view, string fieldName, string caption) { this.view = view; FieldName = fieldName; this.caption = caption; }
        public string FieldName { get; }
        public FormatInfo DisplayFormat { get; } = new FormatInfo();
        public string Caption { get => caption; set { caption = value; Show(); } }
        public bool Visible { get => visible; set { visible = value; Show(); } }
        public int Width { get => col?.Width ?? width; set { width = value; Show(); } }

        public ColumnSortOrder SortOrder
        {
            get => sortOrder;
            set { sortOrder = value; view.SortChanged(this); }
        }

        internal void SetSortOrder(ColumnSortOrder order) => sortOrder = order;

        internal void Show()
        {
            if (col == null) return;
            col.HeaderText = caption;
            col.Visible = visible;
            col.Width = Math.Max(width, col.MinimumWidth);
        }
    }

    public class GridColumnCollection : List<GridColumn>
    {
        public GridColumn this[string fieldName] => Find(c => c.FieldName == fieldName);
    }
}

namespace DevExpress.XtraGrid.Views.Base
{
    /// <summary>
    /// Carries no handles in this stub, unlike DevExpress, whose arguments give the previous and
    /// the new focused row handle.
    /// </summary>
    public class FocusedRowChangedEventArgs : EventArgs
    {
    }

    public abstract class BaseView : Component, ISupportInitialize
    {
        GridControl grid;
        public string Name { get; set; }

        public GridControl GridControl
        {
            get => grid;
            set { grid = value; if (value != null && value.MainView != this) value.MainView = this; }
        }

        public abstract void PopulateColumns();
        public abstract void SaveLayoutToStream(Stream stream);
        public abstract void RestoreLayoutFromStream(Stream stream);
        public abstract void BeginInit();
        public abstract void EndInit();
    }
}

namespace DevExpress.XtraGrid.Views.Grid
{
    public class GridViewAppearances
    {
        public AppearanceObject EvenRow { get; } = new AppearanceObject();
        public AppearanceObject GroupRow { get; } = new AppearanceObject();
        public AppearanceObject HeaderPanel { get; } = new AppearanceObject();
        public AppearanceObject OddRow { get; } = new AppearanceObject();
        public AppearanceObject Row { get; } = new AppearanceObject();
    }

    public class OptionsBehavior { public bool Editable { get; set; } = true; }

    public class OptionsCustomization
    {
        public bool AllowColumnMoving { get; set; } = true;
        public bool AllowFilter { get; set; } = true;
        public bool AllowGroup { get; set; } = true;
        public bool AllowSort { get; set; } = true;
    }

    public class OptionsLayoutColumns
    {
        public bool StoreAllOptions { get; set; }
        public bool StoreAppearance { get; set; }
    }

    public class OptionsLayout { public OptionsLayoutColumns Columns { get; } = new OptionsLayoutColumns(); }

    public class OptionsMenu
    {
        public bool EnableColumnMenu { get; set; } = true;
        public bool EnableFooterMenu { get; set; } = true;
        public bool EnableGroupPanelMenu { get; set; } = true;
    }

    public class OptionsPrint
    {
        public bool EnableAppearanceOddRow { get; set; }
        public bool ExpandAllDetails { get; set; }
        public bool PrintDetails { get; set; }
        public bool PrintFooter { get; set; } = true;
        public bool PrintGroupFooter { get; set; } = true;
        public bool UsePrintStyles { get; set; }
    }

    public class OptionsView
    {
        public bool EnableAppearanceEvenRow { get; set; }
        public bool EnableAppearanceOddRow { get; set; }
        public bool ShowGroupPanel { get; set; } = true;
        public bool ShowHorzLines { get; set; } = true;
        public bool ShowIndicator { get; set; } = true;
        public bool ShowVertLines { get; set; } = true;
    }

    // Keeps its own focused row: after a data change or a sort the same DataRow stays focused (its
    // handle may change); FocusedRowChanged is raised whenever the handle or the row changes. Inside
    // BeginDataUpdate/EndDataUpdate (and GridControl.BeginInit/EndInit) this waits for the end.
    public class GridView : BaseView
    {
        public const int InvalidRowHandle = int.MinValue;
        readonly List<GridColumn> sorted = new List<GridColumn>();
        int focused = InvalidRowHandle, locks;
        DataRow focusedRow;
        bool pushing;

        public GridView() { }
        public GridView(GridControl grid) { GridControl = grid; }
        internal DataView Data { get; private set; }
        public GridColumnCollection Columns { get; } = new GridColumnCollection();
        public GridViewAppearances Appearance { get; } = new GridViewAppearances();
        public GridViewAppearances AppearancePrint { get; } = new GridViewAppearances();
        public XtraEditors.Controls.BorderStyles BorderStyle { get; set; }
        public OptionsBehavior OptionsBehavior { get; } = new OptionsBehavior();
        public OptionsCustomization OptionsCustomization { get; } = new OptionsCustomization();
        public OptionsLayout OptionsLayout { get; } = new OptionsLayout();
        public OptionsMenu OptionsMenu { get; } = new OptionsMenu();
        public OptionsPrint OptionsPrint { get; } = new OptionsPrint();
        public OptionsView OptionsView { get; } = new OptionsView();
        public event EventHandler<FocusedRowChangedEventArgs> FocusedRowChanged;

        public int DataRowCount => Data?.Count ?? 0;
        public bool IsDataRow(int rowHandle) => rowHandle >= 0 && rowHandle < DataRowCount;
        public DataRow GetDataRow(int rowHandle) => IsDataRow(rowHandle) ? Data[rowHandle].Row : null;
        public object GetFocusedRowCellValue(GridColumn column) => column == null ? null : GetDataRow(focused)?[column.FieldName];
        public bool IsFirstRow => focused == 0;
        public bool IsLastRow => DataRowCount > 0 && focused == DataRowCount - 1;

        public int FocusedRowHandle
        {
            get => focused;
            set { if (IsDataRow(value)) SetFocus(value); }
        }

        public int TopRowIndex
        {
            get => GridControl?.FirstDisplayedScrollingRowIndex ?? 0;
            set { if (GridControl != null && value >= 0 && value < GridControl.Rows.Count) GridControl.FirstDisplayedScrollingRowIndex = value; }
        }

        public void MoveFirst() { if (DataRowCount > 0) SetFocus(0); }
        public void MoveNext() { if (focused < DataRowCount - 1) SetFocus(focused + 1); }
        public void MovePrev() { if (focused > 0) SetFocus(focused - 1); }
        public void DeleteRow(int rowHandle) { if (IsDataRow(rowHandle)) Data[rowHandle].Row.Delete(); }

        public override void BeginInit() => BeginDataUpdate();
        public override void EndInit() => EndDataUpdate();
        public void BeginDataUpdate() => locks++;
        public void EndDataUpdate() { locks = Math.Max(0, locks - 1); Sync(); }
        public void RefreshData() { Sync(); GridControl?.Invalidate(); }

        public void ClearSorting()
        {
            foreach (var c in Columns) c.SetSortOrder(ColumnSortOrder.None);
            sorted.Clear();
            ApplySort();
        }

        // One grid column per table column, captions from the table.
        public override void PopulateColumns()
        {
            Columns.Clear();
            sorted.Clear();
            if (Data == null) return;
            foreach (DataColumn c in Data.Table.Columns) Columns.Add(new GridColumn(this, c.ColumnName, c.Caption));
            ApplySort();
            GridControl?.Show(this);
        }

        internal void SetData(object source)
        {
            if (Data != null) Data.ListChanged -= OnListChanged;
            // Only a DataTable, wrapped in a new DataView, or a DataView is taken; any other
            // source leaves the view without data, unlike DevExpress, which binds to lists of many
            // kinds.
            Data = source is DataTable t ? new DataView(t) : source as DataView;
            if (Data != null)
                Data.ListChanged += OnListChanged;
            if (Data != null && Columns.Count == 0) PopulateColumns();
            else { ApplySort(); GridControl?.Show(this); }
            Sync();
        }

        internal void SortChanged(GridColumn c)
        {
            sorted.Remove(c);
            if (c.SortOrder != ColumnSortOrder.None) sorted.Add(c);
            ApplySort();
        }

        /// <summary>
        /// A header click here sorts by that one column alone and replaces any earlier sort, unlike
        /// DevExpress, where a Shift click adds the column to the sort.
        /// </summary>
        internal void SortedInGrid(GridColumn c, SortOrder order)
        {
            foreach (var x in sorted) x.SetSortOrder(ColumnSortOrder.None);
            sorted.Clear();
            if (c == null) return;
            c.SetSortOrder(order == SortOrder.Descending ? ColumnSortOrder.Descending : ColumnSortOrder.Ascending);
            sorted.Add(c);
        }

        void ApplySort()
        {
            if (Data != null)
                Data.Sort = string.Join(", ", sorted.Select(c => "[" + c.FieldName + "]" + (c.SortOrder == ColumnSortOrder.Descending ? " DESC" : "")));
        }

        void OnListChanged(object sender, ListChangedEventArgs e) => Sync();

        // Re-finds the focused DataRow; if it is gone the focus stays at the same handle, within range.
        void Sync()
        {
            if (locks > 0 || Data == null) return;
            int n = Data.Count, h = -1;
            if (focusedRow != null)
                for (int i = 0; i < n && h < 0; i++) if (Data[i].Row == focusedRow) h = i;
            if (h < 0) h = n == 0 ? InvalidRowHandle : Math.Max(0, Math.Min(focused, n - 1));
            SetFocus(h);
        }

        void SetFocus(int h)
        {
            var row = GetDataRow(h);
            if (h == focused && row == focusedRow) { PushFocus(); return; }
            focused = h;
            focusedRow = row;
            PushFocus();
            FocusedRowChanged?.Invoke(this, new FocusedRowChangedEventArgs());
        }

        // The user moved the grid's current row.
        internal void FocusFromGrid(int rowIndex) { if (!pushing && IsDataRow(rowIndex)) SetFocus(rowIndex); }

        // Moves the grid's current row to the focused row.
        internal void PushFocus()
        {
            var g = GridControl;
            if (g == null || pushing || !IsDataRow(focused) || focused >= g.Rows.Count) return;
            var cell = g.Rows[focused].Cells.Cast<DataGridViewCell>().FirstOrDefault(c => c.Visible);
            if (cell == null || g.CurrentCell == cell) return;
            pushing = true;
            try { g.CurrentCell = cell; }
            catch (InvalidOperationException) { }
            finally { pushing = false; }
        }

        // Layout: each column's field name, caption, visibility and width, then the sorted columns in order.
        public override void SaveLayoutToStream(Stream stream)
        {
            // The layout is this stub's own binary record of columns and sort, not the XML layout
            // DevExpress writes, so a layout saved by one cannot be restored by the other.
            using (var w = new BinaryWriter(stream, Encoding.UTF8, true))
            {
                w.Write(Columns.Count);
                foreach (var c in Columns) { w.Write(c.FieldName); w.Write(c.Caption); w.Write(c.Visible); w.Write(c.Width); }
                w.Write(sorted.Count);
                foreach (var c in sorted) { w.Write(c.FieldName); w.Write((int)c.SortOrder); }
            }
        }

        public override void RestoreLayoutFromStream(Stream stream)
        {
            using (var r = new BinaryReader(stream, Encoding.UTF8, true))
            {
                for (int n = r.ReadInt32(); n > 0; n--)
                {
                    var c = Columns[r.ReadString()];
                    string caption = r.ReadString();
                    bool visible = r.ReadBoolean();
                    int width = r.ReadInt32();
                    if (c == null) continue;
                    c.Caption = caption;
                    c.Visible = visible;
                    c.Width = width;
                }
                foreach (var c in Columns) c.SetSortOrder(ColumnSortOrder.None);
                sorted.Clear();
                for (int n = r.ReadInt32(); n > 0; n--)
                {
                    var c = Columns[r.ReadString()];
                    var order = (ColumnSortOrder)r.ReadInt32();
                    if (c == null) continue;
                    c.SetSortOrder(order);
                    sorted.Add(c);
                }
                ApplySort();
            }
        }
    }
}
