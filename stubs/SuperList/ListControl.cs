// Stand-in for BinaryComponents.SuperList, a third-party grouping list control that no registry
// serves. Own code with only the members 008's TaskListGroupedBlock and TaskListEdit use: a list
// of objects shown through columns (each reading its value with an accessor), grouped under
// header rows by the columns in Columns.GroupedItems, sortable by header click, with selection.
using System;
using System.Collections;
using System.Collections.Generic;
using System.Collections.ObjectModel;
using System.Drawing;
using System.Linq;
using System.Windows.Forms;
using BinaryComponents.WinFormsUtility.Drawing;

namespace BinaryComponents.WinFormsUtility.Drawing
{
    public static class GdiPlusEx
    {
        public enum VAlignment { Top, Middle, Bottom }
    }
}

namespace BinaryComponents.SuperList.Sections
{
    /// <summary>Builds the list's sections; this stand-in draws them all itself.</summary>
    public class SectionFactory
    {
    }
}

namespace BinaryComponents.SuperList
{
    public delegate object ColumnItemValueAccessor(object rowItem);

    public class Column
    {
        /// <summary>Whether a column moved into the group list stays among the shown columns.</summary>
        public enum MoveToGroupBehaviour { Remove = 0, Copy = 1 }

        private int _width;
        private bool _isVisible = true;
        internal ListControl Owner;

        public Column(string name, string caption, int width, ColumnItemValueAccessor columnItemValueAccessor)
        {
            Name = name;
            Caption = caption;
            _width = width;
            ColumnItemAccessor = columnItemValueAccessor;
        }

        public string Name { get; private set; }
        public string Caption { get; private set; }
        public ColumnItemValueAccessor ColumnItemAccessor { get; private set; }
        public MoveToGroupBehaviour MoveBehaviour { get; set; }
        public SortOrder GroupSortOrder { get; set; } = SortOrder.Ascending;
        public Comparison<object> GroupedComparitor { get; set; }
        public Comparison<object> Comparitor { get; set; }
        public bool ShowHeaderSortArrow { get; set; } = true;
        public bool IsFixedWidth { get; set; }
        public int Width { get { return _width; } set { _width = value; Owner?.Invalidate(); } }
        public bool IsVisible { get { return _isVisible; } set { _isVisible = value; Owner?.Invalidate(); } }

        internal int Compare(object x, object y)
        {
            if (Comparitor != null)
                return Comparitor(x, y);
            return Comparer.Default.Compare(ColumnItemAccessor(x), ColumnItemAccessor(y));
        }

        internal int CompareGroup(object x, object y)
        {
            int result = GroupedComparitor != null ? GroupedComparitor(x, y) : Compare(x, y);
            return GroupSortOrder == SortOrder.Descending ? -result : result;
        }
    }

    public class ColumnList : Collection<Column>
    {
        private readonly ListControl _owner;

        internal ColumnList(ListControl owner)
        {
            _owner = owner;
            GroupedItems = new ObservedList<Column>(owner.RebuildRows);
        }

        /// <summary>The columns the rows are grouped by, outermost first.</summary>
        public ObservedList<Column> GroupedItems { get; private set; }

        protected override void InsertItem(int index, Column item)
        {
            item.Owner = _owner;
            base.InsertItem(index, item);
            _owner.Invalidate();
        }
    }

    /// <summary>A list that tells its owner of every change.</summary>
    public class ObservedList<T> : Collection<T>
    {
        private readonly Action _changed;

        internal ObservedList(Action changed) { _changed = changed; }

        public void AddRange(IEnumerable items)
        {
            foreach (T item in items)
                Items.Add(item);
            _changed();
        }

        protected override void InsertItem(int index, T item) { base.InsertItem(index, item); _changed(); }
        protected override void RemoveItem(int index) { base.RemoveItem(index); _changed(); }
        protected override void SetItem(int index, T item) { base.SetItem(index, item); _changed(); }
        protected override void ClearItems() { base.ClearItems(); _changed(); }
    }

    public class ItemList : ObservedList<object>
    {
        internal ItemList(Action changed) : base(changed) { }

        /// <summary>Tells which new item is an earlier one, so a reload keeps the selection.</summary>
        public IEqualityComparer ObjectComparer { get; set; }
    }

    /// <summary>One row: an item row holds its item, a group row every item of its group.</summary>
    public class RowIdentifier
    {
        internal RowIdentifier(object[] items, int depth, string groupText)
        {
            Items = items;
            Depth = depth;
            GroupText = groupText;
        }

        public object[] Items { get; private set; }
        internal int Depth;
        internal string GroupText;
        internal bool IsGroup { get { return GroupText != null; } }
    }

    public class ListControl : Control
    {
        private const int Indent = 16;
        private readonly List<RowIdentifier> _rows = new List<RowIdentifier>();
        private readonly List<RowIdentifier> _selected = new List<RowIdentifier>();
        private readonly VScrollBar _scroll = new VScrollBar();
        private Column _sortColumn;
        private bool _sortDescending;

        public ListControl()
        {
            SetStyle(ControlStyles.AllPaintingInWmPaint | ControlStyles.OptimizedDoubleBuffer | ControlStyles.ResizeRedraw | ControlStyles.Selectable, true);
            BackColor = SystemColors.Window;
            Columns = new ColumnList(this);
            Items = new ItemList(RebuildRows);
            _scroll.Dock = DockStyle.Right;
            _scroll.ValueChanged += delegate { Invalidate(); };
            Controls.Add(_scroll);
        }

        public ColumnList Columns { get; private set; }
        public ItemList Items { get; private set; }
        /// <summary>
        /// AllowRowDragDrop is stored but never read in this stub, so rows cannot be dragged
        /// whatever it is set to; in SuperList, setting it lets the user drag rows out of the list.
        /// </summary>
        public bool AllowRowDragDrop { get; set; }
        public bool AllowSorting { get; set; }
        public Color AlternatingRowColor { get; set; }
        public RowIdentifier FocusedItem { get; set; }
        public Font GroupSectionFont { get; set; }
        public Color GroupSectionForeColor { get; set; } = SystemColors.WindowText;
        public string GroupSectionTextPlural { get; set; } = "Items";
        public string GroupSectionTextSingular { get; set; } = "Item";
        public GdiPlusEx.VAlignment GroupSectionVerticalAlignment { get; set; }
        public Color IndentColor { get; set; }
        public bool MultiSelect { get; set; }
        public Sections.SectionFactory SectionFactory { get; set; }
        public Color SeparatorColor { get; set; } = SystemColors.ControlDark;
        /// <summary>
        /// ShowCustomizeSection is stored but never read here, so no customize area is drawn and
        /// columns can only be grouped through Columns.GroupedItems in code; in SuperList it shows
        /// a section where columns are dragged to group by them.
        /// </summary>
        public bool ShowCustomizeSection { get; set; }
        public bool ShowHeaderSection { get; set; } = true;

        public List<RowIdentifier> SelectedItems { get { return new List<RowIdentifier>(_selected); } }

        private int RowHeight { get { return Font.Height + 6; } }
        private int HeaderHeight { get { return ShowHeaderSection ? RowHeight : 0; } }
        private int GroupIndent { get { return Columns.GroupedItems.Count * Indent; } }

        private IEnumerable<Column> ShownColumns
        {
            get
            {
                return Columns.Where(c => c.IsVisible && !(Columns.GroupedItems.Contains(c) && c.MoveBehaviour == Column.MoveToGroupBehaviour.Remove));
            }
        }

        internal void RebuildRows()
        {
            List<object> oldSelection = _selected.Where(r => !r.IsGroup).Select(r => r.Items[0]).ToList();
            _rows.Clear();
            _selected.Clear();
            IEnumerable<object> items = Items;
            if (_sortColumn != null)
            {
                Column sortBy = _sortColumn;
                IComparer<object> comparer = Comparer<object>.Create((x, y) => sortBy.Compare(x, y));
                items = _sortDescending ? items.OrderByDescending(i => i, comparer) : items.OrderBy(i => i, comparer);
            }
            AddRows(items.ToList(), 0);
            IEqualityComparer same = Items.ObjectComparer ?? EqualityComparer<object>.Default;
            _selected.AddRange(_rows.Where(r => !r.IsGroup && oldSelection.Any(o => same.Equals(o, r.Items[0]))));
            UpdateScrollBar();
        }

        private void UpdateScrollBar()
        {
            _scroll.LargeChange = Math.Max(1, (ClientSize.Height - HeaderHeight) / RowHeight);
            _scroll.Maximum = Math.Max(0, _rows.Count - 1);
            Invalidate();
        }

        protected override void OnResize(EventArgs e)
        {
            base.OnResize(e);
            UpdateScrollBar();
        }

        private void AddRows(List<object> items, int depth)
        {
            if (depth == Columns.GroupedItems.Count)
            {
                foreach (object item in items)
                    _rows.Add(new RowIdentifier(new[] { item }, depth, null));
                return;
            }
            Column groupBy = Columns.GroupedItems[depth];
            List<object> sorted = items.OrderBy(i => i, Comparer<object>.Create(groupBy.CompareGroup)).ToList();
            int start = 0;
            while (start < sorted.Count)
            {
                int end = start + 1;
                while (end < sorted.Count && groupBy.CompareGroup(sorted[start], sorted[end]) == 0)
                    end++;
                List<object> group = sorted.GetRange(start, end - start);
                string text = string.Format("{0}: {1} {2}", groupBy.ColumnItemAccessor(group[0]), group.Count,
                    group.Count == 1 ? GroupSectionTextSingular : GroupSectionTextPlural);
                _rows.Add(new RowIdentifier(group.ToArray(), depth, text));
                AddRows(group, depth + 1);
                start = end;
            }
        }

        protected override void OnPaint(PaintEventArgs e)
        {
            Graphics g = e.Graphics;
            Font groupFont = GroupSectionFont ?? new Font(Font, FontStyle.Bold);
            int width = ClientSize.Width - _scroll.Width;
            int x;
            if (ShowHeaderSection)
            {
                g.FillRectangle(SystemBrushes.Control, 0, 0, width, HeaderHeight);
                x = GroupIndent;
                foreach (Column c in ShownColumns)
                {
                    Rectangle cell = new Rectangle(x, 0, c.Width, HeaderHeight);
                    TextRenderer.DrawText(g, c.Caption, Font, cell, ForeColor, TextFormatFlags.VerticalCenter | TextFormatFlags.EndEllipsis);
                    if (c == _sortColumn && c.ShowHeaderSortArrow)
                    {
                        int ax = cell.Right - 10, ay = HeaderHeight / 2;
                        Point[] arrow = _sortDescending
                            ? new[] { new Point(ax - 4, ay - 2), new Point(ax + 4, ay - 2), new Point(ax, ay + 2) }
                            : new[] { new Point(ax - 4, ay + 2), new Point(ax + 4, ay + 2), new Point(ax, ay - 2) };
                        g.FillPolygon(SystemBrushes.ControlDark, arrow);
                    }
                    g.DrawLine(SystemPens.ControlDark, cell.Right - 1, 0, cell.Right - 1, HeaderHeight);
                    x += c.Width;
                }
            }
            int y = HeaderHeight;
            for (int i = _scroll.Value; i < _rows.Count && y < ClientSize.Height; i++, y += RowHeight)
            {
                RowIdentifier row = _rows[i];
                Rectangle bounds = new Rectangle(0, y, width, RowHeight);
                int indent = row.Depth * Indent;
                if (IndentColor != Color.Empty && indent > 0)
                    using (Brush b = new SolidBrush(IndentColor))
                        g.FillRectangle(b, 0, y, indent, RowHeight);
                bool selected = _selected.Contains(row);
                Color fore = selected ? SystemColors.HighlightText : ForeColor;
                if (selected)
                    g.FillRectangle(SystemBrushes.Highlight, indent, y, width - indent, RowHeight);
                else if (!row.IsGroup && AlternatingRowColor != Color.Empty && i % 2 == 1)
                    using (Brush b = new SolidBrush(AlternatingRowColor))
                        g.FillRectangle(b, indent, y, width - indent, RowHeight);
                if (row.IsGroup)
                {
                    TextFormatFlags align = GroupSectionVerticalAlignment == GdiPlusEx.VAlignment.Top ? TextFormatFlags.Top
                        : GroupSectionVerticalAlignment == GdiPlusEx.VAlignment.Bottom ? TextFormatFlags.Bottom : TextFormatFlags.VerticalCenter;
                    TextRenderer.DrawText(g, row.GroupText, groupFont, new Rectangle(indent, y + 1, width - indent, RowHeight - 2),
                        selected ? fore : GroupSectionForeColor, align | TextFormatFlags.EndEllipsis);
                    using (Pen p = new Pen(SeparatorColor))
                        g.DrawLine(p, indent, bounds.Bottom - 1, width, bounds.Bottom - 1);
                    continue;
                }
                x = GroupIndent;
                foreach (Column c in ShownColumns)
                {
                    object value = c.ColumnItemAccessor(row.Items[0]);
                    TextRenderer.DrawText(g, Convert.ToString(value), Font, new Rectangle(x, y, c.Width, RowHeight), fore,
                        TextFormatFlags.VerticalCenter | TextFormatFlags.EndEllipsis);
                    x += c.Width;
                }
            }
            if (groupFont != GroupSectionFont)
                groupFont.Dispose();
        }

        protected override void OnMouseDown(MouseEventArgs e)
        {
            Focus();
            if (e.Y < HeaderHeight)
            {
                Column clicked = ColumnAt(e.X);
                if (AllowSorting && clicked != null)
                {
                    _sortDescending = clicked == _sortColumn && !_sortDescending;
                    _sortColumn = clicked;
                    RebuildRows();
                }
            }
            else
            {
                int index = _scroll.Value + (e.Y - HeaderHeight) / RowHeight;
                if (index < _rows.Count)
                {
                    RowIdentifier row = _rows[index];
                    if (MultiSelect && (ModifierKeys & Keys.Control) != 0)
                    {
                        if (!_selected.Remove(row))
                            _selected.Add(row);
                    }
                    else if (MultiSelect && (ModifierKeys & Keys.Shift) != 0 && FocusedItem != null && _rows.Contains(FocusedItem))
                    {
                        int from = _rows.IndexOf(FocusedItem);
                        _selected.Clear();
                        _selected.AddRange(_rows.GetRange(Math.Min(from, index), Math.Abs(from - index) + 1));
                    }
                    else
                    {
                        _selected.Clear();
                        _selected.Add(row);
                    }
                    FocusedItem = row;
                    Invalidate();
                }
            }
            base.OnMouseDown(e);
        }

        private Column ColumnAt(int x)
        {
            int left = GroupIndent;
            foreach (Column c in ShownColumns)
            {
                if (x >= left && x < left + c.Width)
                    return c;
                left += c.Width;
            }
            return null;
        }

        protected override void OnMouseWheel(MouseEventArgs e)
        {
            _scroll.Value = Math.Max(0, Math.Min(_scroll.Maximum - _scroll.LargeChange + 1, _scroll.Value - e.Delta / 40));
            base.OnMouseWheel(e);
        }
    }
}
