// Stand-in for the DevExpress WinForms suite (XtraGrid): a GridControl hosting a DataGridView that shows the rows of its
// DataSource through the columns of its GridView; row handles are the data source's row indexes.
using System;
using System.Collections;
using System.Collections.Generic;
using System.Collections.ObjectModel;
using System.ComponentModel;
using System.Drawing;
using System.Linq;
using System.Windows.Forms;
using DevExpress.Data;
using DevExpress.LookAndFeel;
using DevExpress.Utils;
using DevExpress.XtraEditors.Repository;
using DevExpress.XtraGrid.Columns;
using DevExpress.XtraGrid.Views.Base;
using DevExpress.XtraGrid.Views.Grid;

namespace DevExpress.XtraGrid.Columns
{
    public class OptionsColumn
    {
        public bool AllowEdit { get; set; } = true;
        public bool ReadOnly { get; set; }
        public bool FixedWidth { get; set; }
        public bool AllowSort { get; set; } = true;
    }

    public class OptionsColumnFilter
    {
        public bool AllowAutoFilter { get; set; } = true;
        public bool AllowFilter { get; set; } = true;
        public bool ImmediateUpdateAutoFilter { get; set; } = true;
    }

    public class GridColumn : Component
    {
        private bool _visible;
        private int _visibleIndex = -1;

        public string Caption { get; set; } = "";
        public string FieldName { get; set; } = "";
        public string Name { get; set; }
        public int Width { get; set; } = 75;
        public UnboundColumnType UnboundType { get; set; }
        public RepositoryItem ColumnEdit { get; set; }
        public AppearanceObject AppearanceCell { get; } = new AppearanceObject();
        public AppearanceObject AppearanceHeader { get; } = new AppearanceObject();
        public OptionsColumn OptionsColumn { get; } = new OptionsColumn();
        public OptionsColumnFilter OptionsFilter { get; } = new OptionsColumnFilter();
        public ColumnView View { get; internal set; }
        public object Tag { get; set; }

        public bool Visible
        {
            get { return _visible; }
            set { _visible = value; if (value && _visibleIndex < 0) _visibleIndex = int.MaxValue; if (!value) _visibleIndex = -1; View?.LayoutChanged(); }
        }

        public int VisibleIndex
        {
            get { return _visibleIndex; }
            set { _visibleIndex = value; _visible = value >= 0; View?.LayoutChanged(); }
        }

        public int AbsoluteIndex { get { return View == null ? -1 : View.Columns.IndexOf(this); } }
    }

    public class GridColumnCollection : Collection<GridColumn>
    {
        private readonly ColumnView _view;
        internal GridColumnCollection(ColumnView view) { _view = view; }

        public void AddRange(GridColumn[] columns) { foreach (var c in columns) Add(c); }

        public GridColumn AddField(string fieldName)
        {
            var c = new GridColumn { FieldName = fieldName, Caption = fieldName, Name = fieldName };
            Add(c);
            c.VisibleIndex = Count - 1;
            return c;
        }

        /// <summary>The column with this field name (or else this name).</summary>
        public GridColumn this[string fieldName]
        {
            get { return this.FirstOrDefault(c => c.FieldName == fieldName) ?? this.FirstOrDefault(c => c.Name == fieldName); }
        }

        public GridColumn ColumnByFieldName(string fieldName) { return this.FirstOrDefault(c => c.FieldName == fieldName); }

        protected override void InsertItem(int index, GridColumn item) { item.View = _view; base.InsertItem(index, item); _view.LayoutChanged(); }
        protected override void RemoveItem(int index) { this[index].View = null; base.RemoveItem(index); _view.LayoutChanged(); }
        protected override void ClearItems() { foreach (var c in this) c.View = null; base.ClearItems(); _view.LayoutChanged(); }
    }
}

namespace DevExpress.XtraGrid.Views.Base
{
    public enum ShowButtonModeEnum { Default, ShowAlways, ShowForFocusedCell, ShowForFocusedRow, ShowOnlyInEditor }

    public delegate void CustomColumnDataEventHandler(object sender, CustomColumnDataEventArgs e);
    public delegate void CellValueChangedEventHandler(object sender, CellValueChangedEventArgs e);

    public class CustomColumnDataEventArgs : EventArgs
    {
        public CustomColumnDataEventArgs(GridColumn column, int listSourceRowIndex, object value, bool isGetData)
        {
            Column = column; ListSourceRowIndex = listSourceRowIndex; Value = value; IsGetData = isGetData;
        }
        public GridColumn Column { get; private set; }
        public int ListSourceRowIndex { get; private set; }
        public int RowHandle { get { return ListSourceRowIndex; } }
        public bool IsGetData { get; private set; }
        public bool IsSetData { get { return !IsGetData; } }
        public object Value { get; set; }
        public object Row { get; internal set; }
    }

    public class CellValueChangedEventArgs : EventArgs
    {
        public CellValueChangedEventArgs(int rowHandle, GridColumn column, object value) { RowHandle = rowHandle; Column = column; Value = value; }
        public int RowHandle { get; private set; }
        public GridColumn Column { get; private set; }
        public object Value { get; private set; }
    }

    public abstract class BaseView : Component, ISupportInitialize
    {
        private GridControl _grid;
        public string Name { get; set; }
        public string PaintStyleName { get; set; }
        public object Tag { get; set; }

        public GridControl GridControl
        {
            get { return _grid; }
            set { _grid = value; LayoutChanged(); }
        }

        public event EventHandler Click;
        public event EventHandler DoubleClick;
        internal void RaiseClick(EventArgs e) { Click?.Invoke(this, e); }
        internal void RaiseDoubleClick(EventArgs e) { DoubleClick?.Invoke(this, e); }

        internal void LayoutChanged() { _grid?.RefreshView(); }

        public void RefreshData() { LayoutChanged(); }

        public void BeginInit() { }
        public void EndInit() { LayoutChanged(); }
    }

    /// <summary>A view made of columns: reads cell values from the grid's data source, or asks CustomUnboundColumnData.</summary>
    public abstract class ColumnView : BaseView
    {
        protected ColumnView() { Columns = new GridColumnCollection(this); }

        public GridColumnCollection Columns { get; private set; }
        public ShowButtonModeEnum ShowButtonMode { get; set; }

        public event CustomColumnDataEventHandler CustomUnboundColumnData;
        public event CellValueChangedEventHandler CellValueChanging;
        public event CellValueChangedEventHandler CellValueChanged;
        public event EventHandler FocusedRowChanged;

        internal void RaiseFocusedRowChanged() { FocusedRowChanged?.Invoke(this, EventArgs.Empty); }

        public int RowCount { get { return GridControl == null ? 0 : GridControl.DataRowCount; } }
        public int DataRowCount { get { return RowCount; } }

        public int FocusedRowHandle
        {
            get { return GridControl == null ? -1 : GridControl.FocusedRow; }
            set { GridControl?.SelectRowIndex(value, true); }
        }

        public object GetRowCellValue(int rowHandle, string fieldName)
        {
            var col = Columns[fieldName];
            return col != null ? GetRowCellValue(rowHandle, col) : GridControl?.GetFieldValue(rowHandle, fieldName);
        }

        public object GetRowCellValue(int rowHandle, GridColumn column)
        {
            if (GridControl == null || column == null) return null;
            if (GridControl.HasField(column.FieldName)) return GridControl.GetFieldValue(rowHandle, column.FieldName);
            if (rowHandle < 0 || rowHandle >= GridControl.DataRowCount) return null;
            var e = new CustomColumnDataEventArgs(column, rowHandle, null, true) { Row = GridControl.GetRow(rowHandle) };
            CustomUnboundColumnData?.Invoke(this, e);
            return e.Value;
        }

        public void SetRowCellValue(int rowHandle, GridColumn column, object value)
        {
            if (GridControl == null || column == null) return;
            CellValueChanging?.Invoke(this, new CellValueChangedEventArgs(rowHandle, column, value));
            if (GridControl.HasField(column.FieldName)) GridControl.SetFieldValue(rowHandle, column.FieldName, value);
            else CustomUnboundColumnData?.Invoke(this, new CustomColumnDataEventArgs(column, rowHandle, value, false) { Row = GridControl.GetRow(rowHandle) });
            CellValueChanged?.Invoke(this, new CellValueChangedEventArgs(rowHandle, column, value));
        }

        public string GetRowCellDisplayText(int rowHandle, GridColumn column)
        {
            var v = GetRowCellValue(rowHandle, column);
            return v == null || v is DBNull ? "" : Convert.ToString(v);
        }

        public string GetRowCellDisplayText(int rowHandle, string fieldName)
        {
            var v = GetRowCellValue(rowHandle, fieldName);
            return v == null || v is DBNull ? "" : Convert.ToString(v);
        }

        public object GetRow(int rowHandle) { return GridControl?.GetRow(rowHandle); }

        public int[] GetSelectedRows() { return GridControl == null ? new int[0] : GridControl.SelectedRowIndexes(); }

        public void SelectRow(int rowHandle) { GridControl?.SelectRowIndex(rowHandle, false); }

        public void ClearSelection() { GridControl?.ClearSelectionInternal(); }

        public void PopulateColumns()
        {
            if (GridControl == null) return;
            foreach (var f in GridControl.FieldNames())
                if (Columns.ColumnByFieldName(f) == null) Columns.AddField(f);
        }
    }
}

namespace DevExpress.XtraGrid.Views.Grid
{
    public enum DrawFocusRectStyle { None, CellFocus, RowFocus, RowFullFocus }

    public class GridOptionsCustomization
    {
        public bool AllowColumnMoving { get; set; } = true;
        public bool AllowFilter { get; set; } = true;
        public bool AllowSort { get; set; } = true;
        public bool AllowGroup { get; set; } = true;
    }

    public class GridOptionsSelection
    {
        public bool EnableAppearanceFocusedCell { get; set; } = true;
        public bool EnableAppearanceFocusedRow { get; set; } = true;
        public bool EnableAppearanceHideSelection { get; set; } = true;
        public bool UseIndicatorForSelection { get; set; } = true;
        public bool MultiSelect { get; set; }
    }

    public class GridOptionsView
    {
        public bool EnableAppearanceEvenRow { get; set; }
        public bool EnableAppearanceOddRow { get; set; }
        public bool ShowColumnHeaders { get; set; } = true;
        public bool ShowDetailButtons { get; set; } = true;
        public bool ShowGroupPanel { get; set; } = true;
        public bool ShowIndicator { get; set; } = true;
        public bool ColumnAutoWidth { get; set; } = true;
    }

    public class GridView : ColumnView
    {
        public GridView() { }
        public GridView(GridControl grid) { GridControl = grid; }

        public ViewAppearanceCollection Appearance { get; } = new ViewAppearanceCollection();
        public DrawFocusRectStyle FocusRectStyle { get; set; }
        public GridOptionsCustomization OptionsCustomization { get; } = new GridOptionsCustomization();
        public GridOptionsSelection OptionsSelection { get; } = new GridOptionsSelection();
        public GridOptionsView OptionsView { get; } = new GridOptionsView();
    }
}

namespace DevExpress.XtraGrid
{
    public class ViewCollection : Collection<BaseView>
    {
        public void AddRange(BaseView[] views) { foreach (var v in views) Add(v); }
    }

    public class GridEmbeddedNavigator
    {
        public string Name { get; set; }
    }

    /// <summary>Shows the rows of DataSource in a DataGridView, through the columns of its MainView.</summary>
    public class GridControl : Control, ISupportInitialize
    {
        private readonly DataGridView _grid;
        private object _dataSource;
        private IList _list;
        private PropertyDescriptorCollection _props = new PropertyDescriptorCollection(null);
        private BaseView _mainView;
        private bool _initializing, _filling, _refreshPending;
        private IBindingList _watched;
        private readonly List<GridColumn> _shown = new List<GridColumn>();

        public GridControl()
        {
            _grid = new DataGridView
            {
                Dock = DockStyle.Fill,
                AllowUserToAddRows = false,
                AllowUserToDeleteRows = false,
                AllowUserToResizeRows = false,
                RowHeadersVisible = false,
                SelectionMode = DataGridViewSelectionMode.FullRowSelect,
                MultiSelect = false,
                AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill,
                BackgroundColor = SystemColors.Window,
                BorderStyle = BorderStyle.FixedSingle
            };
            _grid.Click += (s, e) => { OnClick(e); _mainView?.RaiseClick(e); };
            _grid.DoubleClick += (s, e) => { OnDoubleClick(e); _mainView?.RaiseDoubleClick(e); };
            _grid.KeyPress += (s, e) => OnKeyPress(e);
            _grid.KeyDown += (s, e) => OnKeyDown(e);
            _grid.MouseUp += (s, e) => OnMouseUp(e);
            _grid.CurrentCellDirtyStateChanged += (s, e) =>
            {
                if (_grid.IsCurrentCellDirty && _grid.CurrentCell is DataGridViewCheckBoxCell) _grid.CommitEdit(DataGridViewDataErrorContexts.Commit);
            };
            _grid.CellValueChanged += OnGridCellValueChanged;
            _grid.SelectionChanged += (s, e) => { if (!_filling) (_mainView as ColumnView)?.RaiseFocusedRowChanged(); };
            _grid.DataError += (s, e) => e.ThrowException = false;
            Controls.Add(_grid);
            Size = new Size(400, 200);
        }

        public UserLookAndFeel LookAndFeel { get; } = new UserLookAndFeel();
        public ViewCollection ViewCollection { get; } = new ViewCollection();
        public RepositoryItemCollection RepositoryItems { get; } = new RepositoryItemCollection();
        public GridEmbeddedNavigator EmbeddedNavigator { get; } = new GridEmbeddedNavigator();
        public string DataMember { get; set; }

        public BaseView MainView
        {
            get { return _mainView; }
            set { _mainView = value; if (value != null && value.GridControl != this) value.GridControl = this; RefreshView(); }
        }

        public object DataSource
        {
            get { return _dataSource; }
            set
            {
                _dataSource = value;
                if (_watched != null) _watched.ListChanged -= OnListChanged;
                _list = ResolveList(value);
                _watched = _list as IBindingList;
                if (_watched != null) _watched.ListChanged += OnListChanged;
                RefreshView();
            }
        }

        protected override void OnContextMenuStripChanged(EventArgs e)
        {
            base.OnContextMenuStripChanged(e);
            _grid.ContextMenuStrip = ContextMenuStrip;
        }

        private static IList ResolveList(object source)
        {
            if (source == null) return null;
            if (source is IListSource ls) return ls.GetList();
            if (source is IList l) return l;
            if (source is IEnumerable en) return en.Cast<object>().ToList();
            return new[] { source };
        }

        private void OnListChanged(object sender, ListChangedEventArgs e)
        {
            if (_refreshPending) return;
            if (IsHandleCreated && !IsDisposed)
            {
                _refreshPending = true;
                BeginInvoke(new Action(() => { _refreshPending = false; RefreshView(); }));
            }
        }

        protected override void OnHandleCreated(EventArgs e)
        {
            base.OnHandleCreated(e);
            RefreshView();
        }

        internal int DataRowCount { get { return _list == null ? 0 : _list.Count; } }

        internal object GetRow(int index) { return _list != null && index >= 0 && index < _list.Count ? _list[index] : null; }

        internal IEnumerable<string> FieldNames() { return _props.Cast<PropertyDescriptor>().Select(p => p.Name); }

        internal bool HasField(string field) { return !string.IsNullOrEmpty(field) && _props.Find(field, false) != null; }

        internal object GetFieldValue(int index, string field)
        {
            var row = GetRow(index);
            var p = string.IsNullOrEmpty(field) ? null : _props.Find(field, false);
            return row == null || p == null ? null : p.GetValue(row);
        }

        internal void SetFieldValue(int index, string field, object value)
        {
            var row = GetRow(index);
            var p = _props.Find(field, false);
            if (row == null || p == null || p.IsReadOnly) return;
            p.SetValue(row, value ?? DBNull.Value);
            if (row is System.Data.DataRowView drv) drv.EndEdit();
        }

        internal int FocusedRow { get { return _grid.CurrentRow == null ? (_grid.SelectedRows.Count > 0 ? _grid.SelectedRows[0].Index : -1) : _grid.CurrentRow.Index; } }

        internal int[] SelectedRowIndexes()
        {
            var rows = _grid.SelectedRows.Cast<DataGridViewRow>().Select(r => r.Index).OrderBy(i => i).ToArray();
            if (rows.Length == 0 && _grid.CurrentRow != null) rows = new[] { _grid.CurrentRow.Index };
            return rows;
        }

        internal void SelectRowIndex(int index, bool focus)
        {
            if (index < 0 || index >= _grid.Rows.Count) return;
            if (focus || !_grid.MultiSelect)
            {
                var firstVisible = _grid.Columns.Cast<DataGridViewColumn>().FirstOrDefault(c => c.Visible);
                if (firstVisible != null) _grid.CurrentCell = _grid.Rows[index].Cells[firstVisible.Index];
            }
            _grid.Rows[index].Selected = true;
        }

        internal void ClearSelectionInternal() { _grid.ClearSelection(); }

        private void OnGridCellValueChanged(object sender, DataGridViewCellEventArgs e)
        {
            if (_filling || e.RowIndex < 0 || e.ColumnIndex < 0 || e.ColumnIndex >= _shown.Count) return;
            var view = _mainView as ColumnView;
            if (view == null) return;
            var value = _grid.Rows[e.RowIndex].Cells[e.ColumnIndex].Value;
            view.SetRowCellValue(e.RowIndex, _shown[e.ColumnIndex], value);
        }

        /// <summary>Rebuilds the DataGridView's columns and rows from the view's columns and the data source.</summary>
        internal void RefreshView()
        {
            if (_initializing || _filling) return;
            if (InvokeRequired) { BeginInvoke(new Action(RefreshView)); return; }
            _props = _list == null ? new PropertyDescriptorCollection(null)
                : _list is ITypedList tl ? tl.GetItemProperties(null)
                : _list.Count > 0 ? TypeDescriptor.GetProperties(_list[0]) : new PropertyDescriptorCollection(null);
            var view = _mainView as ColumnView;
            if (view == null) { _grid.Columns.Clear(); _grid.Rows.Clear(); return; }
            if (view.Columns.Count == 0 && _props.Count > 0) { view.PopulateColumns(); return; }

            _filling = true;
            try
            {
                var selected = SelectedRowIndexes();
                int firstRow = _grid.FirstDisplayedScrollingRowIndex;
                _grid.SuspendLayout();
                _grid.Rows.Clear();
                _grid.Columns.Clear();
                _shown.Clear();
                var gv = view as GridView;
                _shown.AddRange(view.Columns.Where(c => c.Visible && c.VisibleIndex >= 0).OrderBy(c => c.VisibleIndex));

                var samples = new object[_shown.Count];
                if (_list != null && _list.Count > 0)
                    for (int i = 0; i < _shown.Count; i++) samples[i] = view.GetRowCellValue(0, _shown[i]);

                for (int i = 0; i < _shown.Count; i++)
                {
                    var c = _shown[i];
                    var p = HasField(c.FieldName) ? _props.Find(c.FieldName, false) : null;
                    Type type = p != null ? p.PropertyType : samples[i]?.GetType();
                    DataGridViewColumn col;
                    if (type == typeof(bool) || c.ColumnEdit is RepositoryItemCheckEdit) col = new DataGridViewCheckBoxColumn();
                    else if ((type != null && typeof(Image).IsAssignableFrom(type)) || c.ColumnEdit is RepositoryItemPictureEdit)
                    {
                        col = new DataGridViewImageColumn { ImageLayout = DataGridViewImageCellLayout.Zoom };
                        col.DefaultCellStyle.NullValue = null;
                    }
                    else col = new DataGridViewTextBoxColumn();
                    col.HeaderText = string.IsNullOrEmpty(c.Caption) ? c.FieldName : c.Caption;
                    col.Name = "c" + i;
                    col.FillWeight = Math.Max(1, c.Width);
                    col.MinimumWidth = 10;
                    if (c.OptionsColumn.FixedWidth) { col.AutoSizeMode = DataGridViewAutoSizeColumnMode.None; col.Width = c.Width; }
                    col.ReadOnly = !c.OptionsColumn.AllowEdit || c.OptionsColumn.ReadOnly || (p != null && p.IsReadOnly);
                    col.SortMode = DataGridViewColumnSortMode.NotSortable;
                    if (c.AppearanceCell.Options.UseForeColor && !c.AppearanceCell.ForeColor.IsEmpty) col.DefaultCellStyle.ForeColor = c.AppearanceCell.ForeColor;
                    if (c.AppearanceCell.Options.UseFont && c.AppearanceCell.Font != null) col.DefaultCellStyle.Font = c.AppearanceCell.Font;
                    if (c.AppearanceHeader.Options.UseTextOptions)
                        col.HeaderCell.Style.Alignment = (DataGridViewContentAlignment)c.AppearanceHeader.TextOptions.ToContentAlignment(ContentAlignment.MiddleLeft);
                    _grid.Columns.Add(col);
                }

                if (gv != null)
                {
                    _grid.ColumnHeadersVisible = gv.OptionsView.ShowColumnHeaders;
                    _grid.MultiSelect = gv.OptionsSelection.MultiSelect;
                    var a = gv.Appearance;
                    if (!a.Empty.BackColor.IsEmpty) _grid.BackgroundColor = a.Empty.BackColor;
                    if (!a.Row.BackColor.IsEmpty) _grid.DefaultCellStyle.BackColor = a.Row.BackColor;
                    if (!a.Row.ForeColor.IsEmpty) _grid.DefaultCellStyle.ForeColor = a.Row.ForeColor;
                    if (gv.OptionsView.EnableAppearanceOddRow && !a.OddRow.BackColor.IsEmpty) _grid.AlternatingRowsDefaultCellStyle.BackColor = a.OddRow.BackColor;
                    if (!a.SelectedRow.BackColor.IsEmpty) _grid.DefaultCellStyle.SelectionBackColor = a.SelectedRow.BackColor;
                    else if (!a.FocusedRow.BackColor.IsEmpty) _grid.DefaultCellStyle.SelectionBackColor = a.FocusedRow.BackColor;
                    if (!a.SelectedRow.ForeColor.IsEmpty) _grid.DefaultCellStyle.SelectionForeColor = a.SelectedRow.ForeColor;
                    else if (!a.FocusedRow.ForeColor.IsEmpty) _grid.DefaultCellStyle.SelectionForeColor = a.FocusedRow.ForeColor;
                }

                int count = _list == null ? 0 : _list.Count;
                if (_shown.Count > 0)
                    for (int r = 0; r < count; r++)
                    {
                        var values = new object[_shown.Count];
                        for (int i = 0; i < _shown.Count; i++)
                        {
                            var v = r == 0 ? samples[i] : view.GetRowCellValue(r, _shown[i]);
                            values[i] = v is DBNull ? null : v;
                        }
                        _grid.Rows.Add(values);
                    }

                _grid.ClearSelection();
                foreach (var s in selected) if (s < _grid.Rows.Count) _grid.Rows[s].Selected = true;
                if (_grid.SelectedRows.Count == 0 && _grid.Rows.Count > 0) _grid.Rows[0].Selected = true;
                if (firstRow >= 0 && firstRow < _grid.Rows.Count) _grid.FirstDisplayedScrollingRowIndex = firstRow;
                _grid.ResumeLayout();
            }
            finally
            {
                _filling = false;
            }
        }

        public void BeginInit() { _initializing = true; }
        public void EndInit() { _initializing = false; RefreshView(); }
    }
}
