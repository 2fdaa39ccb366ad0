// Stand-in for the DevExpress WinForms suite (XtraTreeList): a tree of nodes with column values, shown by an
// owner-drawn TreeView under a column header.
using System;
using System.Collections;
using System.Collections.Generic;
using System.Collections.ObjectModel;
using System.ComponentModel;
using System.Drawing;
using System.Linq;
using System.Windows.Forms;
using DevExpress.LookAndFeel;
using DevExpress.Utils;
using DevExpress.XtraTreeList.Columns;
using DevExpress.XtraTreeList.Nodes;

namespace DevExpress.XtraTreeList.Data
{
    public enum UnboundColumnType { Bound, Integer, Decimal, DateTime, String, Boolean, Object }
}

namespace DevExpress.XtraTreeList.Columns
{
    public class TreeListColumn : Component
    {
        private bool _visible;
        private int _visibleIndex = -1;
        private int _width = 75;
        private string _caption = "";

        public string Caption { get { return _caption; } set { _caption = value ?? ""; TreeList?.ColumnsChanged(); } }
        public string FieldName { get; set; } = "";
        public string Name { get; set; }
        public Data.UnboundColumnType UnboundType { get; set; }
        public AppearanceObject AppearanceHeader { get; } = new AppearanceObject();
        public AppearanceObject AppearanceCell { get; } = new AppearanceObject();
        public TreeList TreeList { get; internal set; }
        public int AbsoluteIndex { get { return TreeList == null ? -1 : TreeList.Columns.IndexOf(this); } }
        public int Width { get { return _width; } set { _width = value; TreeList?.ColumnsChanged(); } }

        public bool Visible
        {
            get { return _visible; }
            set { _visible = value; if (value && _visibleIndex < 0) _visibleIndex = int.MaxValue; if (!value) _visibleIndex = -1; TreeList?.ColumnsChanged(); }
        }

        public int VisibleIndex
        {
            get { return _visibleIndex; }
            set { _visibleIndex = value; _visible = value >= 0; TreeList?.ColumnsChanged(); }
        }
    }

    public class TreeListColumnCollection : Collection<TreeListColumn>
    {
        private readonly TreeList _tree;
        internal TreeListColumnCollection(TreeList tree) { _tree = tree; }

        public void AddRange(TreeListColumn[] columns) { foreach (var c in columns) Add(c); }

        /// <summary>The column with this field name (or else this name).</summary>
        public TreeListColumn this[string fieldName]
        {
            get { return this.FirstOrDefault(c => c.FieldName == fieldName) ?? this.FirstOrDefault(c => c.Name == fieldName); }
        }

        protected override void InsertItem(int index, TreeListColumn item) { item.TreeList = _tree; base.InsertItem(index, item); _tree.ColumnsChanged(); }
        protected override void RemoveItem(int index) { this[index].TreeList = null; base.RemoveItem(index); _tree.ColumnsChanged(); }
        protected override void ClearItems() { foreach (var c in this) c.TreeList = null; base.ClearItems(); _tree.ColumnsChanged(); }
    }
}

namespace DevExpress.XtraTreeList.Nodes
{
    /// <summary>A row of the tree: one value per column (by the column's absolute index) and child nodes.</summary>
    public class TreeListNode
    {
        private readonly List<object> _values = new List<object>();
        internal readonly TreeNode View;

        internal TreeListNode(TreeList tree, int id, TreeListNode parent)
        {
            TreeList = tree;
            Id = id;
            ParentNode = parent;
            Nodes = new TreeListNodes(tree, this);
            View = new TreeNode { Tag = this };
        }

        public int Id { get; private set; }
        public TreeList TreeList { get; private set; }
        public TreeListNode ParentNode { get; internal set; }
        public TreeListNodes Nodes { get; private set; }
        public object Tag { get; set; }
        public bool HasChildren { get { return Nodes.Count > 0; } }
        public int Level { get { return ParentNode == null ? 0 : ParentNode.Level + 1; } }

        public int ImageIndex { get { return View.ImageIndex; } set { View.ImageIndex = value; } }
        public int SelectImageIndex { get { return View.SelectedImageIndex; } set { View.SelectedImageIndex = value; } }
        public int StateImageIndex { get; set; } = -1;

        public bool Expanded
        {
            get { return View.IsExpanded; }
            set { if (value) View.Expand(); else View.Collapse(); }
        }

        public object this[object columnId] { get { return GetValue(columnId); } set { SetValue(columnId, value); } }

        public object GetValue(object columnId)
        {
            int i = TreeList.IndexOfColumn(columnId);
            return i >= 0 && i < _values.Count ? _values[i] : null;
        }

        public void SetValue(object columnId, object value)
        {
            int i = TreeList.IndexOfColumn(columnId);
            if (i < 0) return;
            while (_values.Count <= i) _values.Add(null);
            _values[i] = value;
            UpdateView();
            TreeList.RaiseNodeChanged(this, NodeChangeTypeEnum.User1);
        }

        public string GetDisplayText(object columnId)
        {
            var v = GetValue(columnId);
            return v == null || v is DBNull ? "" : Convert.ToString(v);
        }

        internal void SetValues(object data)
        {
            _values.Clear();
            if (data is IEnumerable en && !(data is string)) foreach (var v in en) _values.Add(v);
            else _values.Add(data);
        }

        internal void UpdateView()
        {
            var first = TreeList.VisibleColumns().FirstOrDefault();
            View.Text = first == null ? "" : GetDisplayText(first);
            View.TreeView?.Invalidate();
        }

        public void ExpandAll() { View.ExpandAll(); }
    }

    public class TreeListNodes : IEnumerable<TreeListNode>
    {
        private readonly List<TreeListNode> _nodes = new List<TreeListNode>();
        private readonly TreeList _tree;
        private readonly TreeListNode _owner;

        internal TreeListNodes(TreeList tree, TreeListNode owner) { _tree = tree; _owner = owner; }

        public int Count { get { return _nodes.Count; } }
        public TreeListNode this[int index] { get { return _nodes[index]; } }
        public TreeListNode ParentNode { get { return _owner; } }
        public TreeListNode FirstNode { get { return _nodes.Count > 0 ? _nodes[0] : null; } }
        public TreeListNode LastNode { get { return _nodes.Count > 0 ? _nodes[_nodes.Count - 1] : null; } }

        public int IndexOf(TreeListNode node) { return _nodes.IndexOf(node); }

        public TreeListNode Add(object nodeData) { return _tree.AppendNode(nodeData, _owner); }

        /// <summary>Removes the node (and its children) from the tree, wherever it hangs.</summary>
        public void Remove(TreeListNode node)
        {
            if (node == null) return;
            var owner = node.ParentNode == null ? node.TreeList.Nodes : node.ParentNode.Nodes;
            owner.RemoveInternal(node);
        }

        public void Clear()
        {
            foreach (var n in _nodes.ToArray()) RemoveInternal(n);
        }

        internal void AddInternal(TreeListNode node)
        {
            _nodes.Add(node);
            var views = _owner == null ? _tree.View.Nodes : _owner.View.Nodes;
            views.Add(node.View);
        }

        internal void RemoveInternal(TreeListNode node)
        {
            if (!_nodes.Remove(node)) return;
            node.View.Remove();
            _tree.Forget(node);
            _tree.RaiseNodeChanged(node, NodeChangeTypeEnum.Remove);
        }

        public IEnumerator<TreeListNode> GetEnumerator() { return _nodes.ToList().GetEnumerator(); }
        IEnumerator IEnumerable.GetEnumerator() { return GetEnumerator(); }
    }
}

namespace DevExpress.XtraTreeList
{
    public enum LineStyle { None, Percent50, Dark, Light, Wide, Large, Solid }
    public enum NodeChangeTypeEnum { Add, Remove, Expanded, Collapsed, HasChildren, ImageIndex, SelectImageIndex, StateImageIndex, CheckedState, Tag, User1, User2, User3 }

    public delegate void FocusedNodeChangedEventHandler(object sender, FocusedNodeChangedEventArgs e);
    public delegate void GetCustomNodeCellStyleEventHandler(object sender, GetCustomNodeCellStyleEventArgs e);
    public delegate void NodeChangedEventHandler(object sender, NodeChangedEventArgs e);

    public class NodeEventArgs : EventArgs
    {
        public NodeEventArgs(TreeListNode node) { Node = node; }
        public TreeListNode Node { get; private set; }
    }

    public class FocusedNodeChangedEventArgs : NodeEventArgs
    {
        public FocusedNodeChangedEventArgs(TreeListNode oldNode, TreeListNode node) : base(node) { OldNode = oldNode; }
        public TreeListNode OldNode { get; private set; }
    }

    public class GetCustomNodeCellStyleEventArgs : NodeEventArgs
    {
        public GetCustomNodeCellStyleEventArgs(TreeListColumn column, TreeListNode node, AppearanceObject appearance) : base(node)
        {
            Column = column; Appearance = appearance;
        }
        public TreeListColumn Column { get; private set; }
        public AppearanceObject Appearance { get; private set; }
    }

    public class NodeChangedEventArgs : NodeEventArgs
    {
        public NodeChangedEventArgs(TreeListNode node, NodeChangeTypeEnum changeType) : base(node) { ChangeType = changeType; }
        public NodeChangeTypeEnum ChangeType { get; private set; }
    }

    public class TreeListOptionsBehavior { public bool Editable { get; set; } = true; }
    public class TreeListOptionsSelection { public bool EnableAppearanceFocusedCell { get; set; } = true; public bool MultiSelect { get; set; } }
    public class TreeListOptionsView
    {
        public bool EnableAppearanceEvenRow { get; set; }
        public bool EnableAppearanceOddRow { get; set; }
        public bool ShowColumns { get; set; } = true;
    }

    /// <summary>A tree with columns: header strip on top, TreeView below drawing each node's column values.</summary>
    public class TreeList : Control, ISupportInitialize
    {
        internal readonly TreeView View;
        private readonly Panel _header;
        private readonly Dictionary<int, TreeListNode> _byId = new Dictionary<int, TreeListNode>();
        private int _nextId;
        private TreeListNode _focused;

        public TreeList()
        {
            Columns = new TreeListColumnCollection(this);
            Nodes = new TreeListNodes(this, null);
            View = new TreeView
            {
                Dock = DockStyle.Fill,
                DrawMode = TreeViewDrawMode.OwnerDrawText,
                HideSelection = false,
                FullRowSelect = true,
                ShowLines = true,
                BorderStyle = BorderStyle.None
            };
            View.DrawNode += OnDrawNode;
            View.AfterSelect += (s, e) =>
            {
                var old = _focused;
                _focused = e.Node?.Tag as TreeListNode;
                if (old != _focused) FocusedNodeChanged?.Invoke(this, new FocusedNodeChangedEventArgs(old, _focused));
            };
            View.AfterExpand += (s, e) => RaiseNodeChanged(e.Node.Tag as TreeListNode, NodeChangeTypeEnum.Expanded);
            View.AfterCollapse += (s, e) => RaiseNodeChanged(e.Node.Tag as TreeListNode, NodeChangeTypeEnum.Collapsed);
            View.DoubleClick += (s, e) => OnDoubleClick(e);
            View.Click += (s, e) => OnClick(e);
            View.MouseUp += (s, e) =>
            {
                if (e.Button == MouseButtons.Right) { var n = View.GetNodeAt(e.Location); if (n != null) View.SelectedNode = n; }
                OnMouseUp(e);
            };
            View.KeyDown += (s, e) => OnKeyDown(e);
            _header = new Panel { Dock = DockStyle.Top, Height = 20 };
            _header.Paint += OnPaintHeader;
            Controls.Add(View);
            Controls.Add(_header);
            View.BringToFront();
            Size = new Size(300, 200);
        }

        public TreeListColumnCollection Columns { get; private set; }
        public TreeListNodes Nodes { get; private set; }
        public ViewAppearanceCollection Appearance { get; } = new ViewAppearanceCollection();
        public UserLookAndFeel LookAndFeel { get; } = new UserLookAndFeel();
        public TreeListOptionsBehavior OptionsBehavior { get; } = new TreeListOptionsBehavior();
        public TreeListOptionsSelection OptionsSelection { get; } = new TreeListOptionsSelection();
        public TreeListOptionsView OptionsView { get; } = new TreeListOptionsView();
        public LineStyle TreeLineStyle { get { return View.ShowLines ? LineStyle.Percent50 : LineStyle.None; } set { View.ShowLines = value != LineStyle.None; } }
        public bool BestFitVisibleOnly { get; set; }
        public object ColumnsImageList { get; set; }
        public object StateImageList { get; set; }

        public object SelectImageList
        {
            get { return View.ImageList; }
            set { View.ImageList = value as ImageList; }
        }

        public event FocusedNodeChangedEventHandler FocusedNodeChanged;
        public event GetCustomNodeCellStyleEventHandler NodeCellStyle;
        public event NodeChangedEventHandler NodeChanged;

        public TreeListNode FocusedNode
        {
            get { return _focused; }
            set { View.SelectedNode = value?.View; }
        }

        protected override void OnContextMenuStripChanged(EventArgs e)
        {
            base.OnContextMenuStripChanged(e);
            View.ContextMenuStrip = ContextMenuStrip;
        }

        public TreeListNode AppendNode(object nodeData, int parentNodeId)
        {
            TreeListNode parent;
            _byId.TryGetValue(parentNodeId, out parent);
            return AppendNode(nodeData, parent);
        }

        public TreeListNode AppendNode(object nodeData, int parentNodeId, int imageIndex, int selectImageIndex, int stateImageIndex)
        {
            var node = AppendNode(nodeData, parentNodeId);
            node.ImageIndex = imageIndex;
            node.SelectImageIndex = selectImageIndex;
            node.StateImageIndex = stateImageIndex;
            return node;
        }

        public TreeListNode AppendNode(object nodeData, TreeListNode parentNode)
        {
            if (InvokeRequired) return (TreeListNode)Invoke(new Func<TreeListNode>(() => AppendNode(nodeData, parentNode)));
            var node = new TreeListNode(this, _nextId++, parentNode);
            node.SetValues(nodeData);
            _byId[node.Id] = node;
            (parentNode == null ? Nodes : parentNode.Nodes).AddInternal(node);
            node.UpdateView();
            RaiseNodeChanged(node, NodeChangeTypeEnum.Add);
            return node;
        }

        public TreeListNode FindNodeByID(int id)
        {
            TreeListNode n;
            return _byId.TryGetValue(id, out n) ? n : null;
        }

        public void DeleteNode(TreeListNode node) { Nodes.Remove(node); }

        public void ClearNodes()
        {
            View.Nodes.Clear();
            Nodes.Clear();
            _byId.Clear();
            _focused = null;
        }

        public void ExpandAll() { View.ExpandAll(); }
        public void CollapseAll() { View.CollapseAll(); }
        public void BeginUpdate() { View.BeginUpdate(); }
        public void EndUpdate() { View.EndUpdate(); View.Invalidate(); }
        public void MakeNodeVisible(TreeListNode node) { node?.View.EnsureVisible(); }
        public void BestFitColumns() { }

        public void BeginInit() { }
        public void EndInit() { ColumnsChanged(); }

        internal void Forget(TreeListNode node)
        {
            _byId.Remove(node.Id);
            foreach (var child in node.Nodes) Forget(child);
            if (_focused == node) _focused = View.SelectedNode?.Tag as TreeListNode;
        }

        internal void RaiseNodeChanged(TreeListNode node, NodeChangeTypeEnum type)
        {
            if (node != null) NodeChanged?.Invoke(this, new NodeChangedEventArgs(node, type));
        }

        /// <summary>Column index of an absolute index, a field name or a column.</summary>
        internal int IndexOfColumn(object columnId)
        {
            if (columnId is TreeListColumn c) return Columns.IndexOf(c);
            if (columnId is string s) { var col = Columns[s]; return col == null ? -1 : Columns.IndexOf(col); }
            if (columnId == null) return -1;
            return Convert.ToInt32(columnId);
        }

        internal IEnumerable<TreeListColumn> VisibleColumns()
        {
            return Columns.Where(c => c.Visible && c.VisibleIndex >= 0).OrderBy(c => c.VisibleIndex);
        }

        internal void ColumnsChanged()
        {
            _header.Invalidate();
            View.Invalidate();
        }

        /// <summary>Left edge and width of each visible column, stretched to the control's width.</summary>
        private List<KeyValuePair<TreeListColumn, Rectangle>> ColumnBounds()
        {
            var cols = VisibleColumns().ToList();
            var list = new List<KeyValuePair<TreeListColumn, Rectangle>>();
            int total = cols.Sum(c => Math.Max(1, c.Width));
            int avail = Math.Max(1, View.ClientSize.Width);
            double scale = total < avail && total > 0 ? (double)avail / total : 1.0;
            int x = 0;
            for (int i = 0; i < cols.Count; i++)
            {
                int w = i == cols.Count - 1 && scale > 1.0 ? avail - x : (int)(Math.Max(1, cols[i].Width) * scale);
                list.Add(new KeyValuePair<TreeListColumn, Rectangle>(cols[i], new Rectangle(x, 0, w, 0)));
                x += w;
            }
            return list;
        }

        private void OnPaintHeader(object sender, PaintEventArgs e)
        {
            var g = e.Graphics;
            g.Clear(SystemColors.Control);
            foreach (var kv in ColumnBounds())
            {
                var r = new Rectangle(kv.Value.X, 0, kv.Value.Width, _header.Height - 1);
                var fore = kv.Key.AppearanceHeader.ForeColor.IsEmpty ? SystemColors.ControlText : kv.Key.AppearanceHeader.ForeColor;
                TextRenderer.DrawText(g, kv.Key.Caption, Font, Rectangle.Inflate(r, -3, 0), fore, TextFormatFlags.VerticalCenter | TextFormatFlags.EndEllipsis | TextFormatFlags.Left);
                g.DrawLine(SystemPens.ControlDark, r.Right - 1, 2, r.Right - 1, r.Bottom - 2);
            }
            g.DrawLine(SystemPens.ControlDark, 0, _header.Height - 1, _header.Width, _header.Height - 1);
        }

        private void OnDrawNode(object sender, DrawTreeNodeEventArgs e)
        {
            var node = e.Node.Tag as TreeListNode;
            if (node == null || e.Bounds.IsEmpty) { e.DrawDefault = true; return; }
            var g = e.Graphics;
            bool selected = (e.State & TreeNodeStates.Selected) != 0;
            var rowBounds = new Rectangle(e.Bounds.X, e.Bounds.Y, Math.Max(e.Bounds.Width, View.ClientSize.Width - e.Bounds.X), e.Bounds.Height);
            int rowIndex = e.Bounds.Y / Math.Max(1, View.ItemHeight);
            var rowBack = selected ? SystemColors.Highlight
                : OptionsView.EnableAppearanceOddRow && rowIndex % 2 == 1 && !Appearance.OddRow.BackColor.IsEmpty ? Appearance.OddRow.BackColor
                : OptionsView.EnableAppearanceEvenRow && rowIndex % 2 == 0 && !Appearance.EvenRow.BackColor.IsEmpty ? Appearance.EvenRow.BackColor
                : View.BackColor;
            using (var b = new SolidBrush(rowBack)) g.FillRectangle(b, rowBounds);
            bool first = true;
            foreach (var kv in ColumnBounds())
            {
                var r = new Rectangle(kv.Value.X, e.Bounds.Y, kv.Value.Width, e.Bounds.Height);
                if (first) { r = new Rectangle(e.Bounds.X, e.Bounds.Y, Math.Max(0, kv.Value.Right - e.Bounds.X), e.Bounds.Height); first = false; }
                if (r.Width <= 0) continue;
                var style = new AppearanceObject();
                NodeCellStyle?.Invoke(this, new GetCustomNodeCellStyleEventArgs(kv.Key, node, style));
                if (!selected && !style.BackColor.IsEmpty) using (var b = new SolidBrush(style.BackColor)) g.FillRectangle(b, r);
                var fore = selected ? SystemColors.HighlightText : !style.ForeColor.IsEmpty ? style.ForeColor : View.ForeColor;
                TextRenderer.DrawText(g, node.GetDisplayText(kv.Key), style.Font ?? View.Font, Rectangle.Inflate(r, -2, 0), fore,
                    TextFormatFlags.VerticalCenter | TextFormatFlags.EndEllipsis | TextFormatFlags.Left | TextFormatFlags.NoPrefix);
            }
        }
    }
}
