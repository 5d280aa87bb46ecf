// Part of the stand-in for the grid control library (shared/STANDIN.md): the axis models, which
// hold what is set on each row or column of an area (size, visibility, page breaks, sort
// indicators, tags), raise Changed for each change, and copy, move, swap and serialize it.
using System;
using System.Collections.Generic;
using System.Linq;
using System.Xml;

namespace FarPoint.Win.Spread.Model
{
    /// <summary>The arrow a column's header shows after a sort.</summary>
    public enum SortIndicator { None, Ascending, Descending }

    public enum SheetAxisProperty { Size, Visible, Resizable, MergePolicy, PageBreak, SortIndicator, Tag }
    public enum SheetAxisOrientation { Horizontal, Vertical, Column = Horizontal, Row = Vertical }
    public enum SheetAxisModelEventType { ItemsAdded, ItemsRemoved, LayoutItemsUpdated, AppearanceItemsUpdated, ModelUpdated }

    public delegate void SheetAxisModelEventHandler(object sender, SheetAxisModelEventArgs e);

    /// <summary>What changed in an axis model: the kind of change and the first item and count it touched (-1 for all).</summary>
    public class SheetAxisModelEventArgs : EventArgs
    {
        public SheetAxisModelEventArgs(SheetAxisModelEventType type, int index, int count)
        {
            Type = type;
            Index = index;
            Count = count;
        }

        public SheetAxisModelEventType Type { get; }
        public int Index { get; }
        public int Count { get; }
    }

    /// <summary>What is set on the rows or columns of an area.</summary>
    public interface ISheetAxisModel
    {
        int Count { get; set; }
        int GetSize(int index);
        void SetSize(int index, int size);
        bool GetVisible(int index);
        void SetVisible(int index, bool visible);
        bool GetResizable(int index);
        void SetResizable(int index, bool resizable);
        MergePolicy GetMergePolicy(int index);
        void SetMergePolicy(int index, MergePolicy policy);
        bool GetPageBreak(int index);
        void SetPageBreak(int index, bool pageBreak);
        SortIndicator GetSortIndicator(int index);
        void SetSortIndicator(int index, SortIndicator indicator);
        object GetTag(int index);
        void SetTag(int index, object tag);
        bool IsEmpty { get; }
        bool IsPropertySet(int index, SheetAxisProperty property);
        void ResetProperty(int index, SheetAxisProperty property);
        event SheetAxisModelEventHandler Changed;
    }

    /// <summary>
    /// The settings of each row or column, with the default (index -1) that unset ones follow;
    /// each change raises Changed.
    /// </summary>
    public class BaseSheetAxisModel : ISheetAxisModel
    {
        private Dictionary<int, AxisInfo> items = new Dictionary<int, AxisInfo>();
        internal AxisInfo Default = new AxisInfo { Size = 20 };
        internal SheetView Sheet;

        public event SheetAxisModelEventHandler Changed;

        protected virtual void OnChanged(SheetAxisModelEventArgs e)
        {
            Changed?.Invoke(this, e);
            Sheet?.Invalidate();
        }

        private void Changing(int index, bool layout) =>
            OnChanged(new SheetAxisModelEventArgs(layout ? SheetAxisModelEventType.LayoutItemsUpdated : SheetAxisModelEventType.AppearanceItemsUpdated, index, 1));

        private int count;

        /// <summary>
        /// How many rows or columns the area has: a sheet's own axes count the sheet's, others keep
        /// what they are told. Setting it raises ModelUpdated.
        /// </summary>
        public virtual int Count
        {
            get
            {
                var models = Sheet?.Models;
                if (models == null) return count;
                if (this == models.ColumnAxis) return Sheet.ColumnCount;
                if (this == models.RowAxis) return Sheet.RowCount;
                if (this == Sheet.ColumnHeader?.Axis) return Sheet.ColumnHeader.RowCount;
                return this == Sheet.RowHeader?.Axis ? Sheet.RowHeader.ColumnCount : count;
            }
            set
            {
                count = value;
                Raise(SheetAxisModelEventType.ModelUpdated, -1, -1);
            }
        }

        /// <summary>Tells the listeners of a change the sheet made to the items the model counts.</summary>
        internal void Raise(SheetAxisModelEventType type, int index, int count) => OnChanged(new SheetAxisModelEventArgs(type, index, count));

        internal AxisInfo Find(int index) => index < 0 ? Default : items.TryGetValue(index, out var info) ? info : null;

        internal AxisInfo Get(int index)
        {
            if (index < 0) return Default;
            if (!items.TryGetValue(index, out var info)) items[index] = info = new AxisInfo();
            return info;
        }

        internal bool IsSet(int index) => Find(index)?.Size != null;

        internal void Move(Func<int, int?> map) => Structure.Rekey(items, map);

        /// <summary>The columns (or rows) that hold a formula of their own.</summary>
        internal IEnumerable<int> Formulas => items.Where(pair => pair.Value.Formula != null).Select(pair => pair.Key);

        /// <summary>The size shown: 0 when hidden, else its own size or the default.</summary>
        public virtual int GetSize(int index)
        {
            var info = Find(index);
            return info != null && !info.Visible ? 0 : info?.Size ?? Default.Size.Value;
        }

        public virtual void SetSize(int index, float size)
        {
            Get(index).Size = (int)size;
            Changing(index, true);
        }

        void ISheetAxisModel.SetSize(int index, int size) => SetSize(index, size);

        public virtual bool GetVisible(int index) => Find(index)?.Visible ?? true;

        /// <summary>Shows or hides a row or column (a header band's, for its own axis).</summary>
        public virtual void SetVisible(int index, bool visible)
        {
            Get(index).Visible = visible;
            Changing(index, true);
        }

        public virtual bool GetResizable(int index) => Find(index)?.Resizable ?? Default.Resizable;

        /// <summary>Whether the user may resize the row or column; the stand-in keeps the setting.</summary>
        public virtual void SetResizable(int index, bool resizable)
        {
            Get(index).Resizable = resizable;
            Changing(index, false);
        }

        public virtual MergePolicy GetMergePolicy(int index) => Find(index)?.MergePolicy ?? Default.MergePolicy ?? MergePolicy.None;

        /// <summary>On a sheet's column or row axis, equal neighbouring values of the column (row) show as one cell.</summary>
        public virtual void SetMergePolicy(int index, MergePolicy policy)
        {
            Get(index).MergePolicy = policy;
            if (Sheet != null && this == Sheet.Models.ColumnAxis) Sheet.SetColumnMerge(index, policy);
            if (Sheet != null && this == Sheet.Models.RowAxis) Sheet.SetRowMerge(index, policy);
            Changing(index, false);
        }

        /// <summary>Whether printing starts a new page before the row or column; the stand-in keeps it.</summary>
        public virtual bool GetPageBreak(int index) => Find(index)?.PageBreak ?? false;

        public virtual void SetPageBreak(int index, bool pageBreak)
        {
            Get(index).PageBreak = pageBreak;
            Changing(index, false);
        }

        public virtual SortIndicator GetSortIndicator(int index) => Find(index)?.SortIndicator ?? SortIndicator.None;

        /// <summary>The arrow a column header shows.</summary>
        public virtual void SetSortIndicator(int index, SortIndicator indicator)
        {
            Get(index).SortIndicator = indicator;
            Changing(index, false);
        }

        public virtual object GetTag(int index) => Find(index)?.Tag;

        public virtual void SetTag(int index, object tag)
        {
            Get(index).Tag = tag;
            Changing(index, false);
        }

        /// <summary>Whether no row or column has anything of its own set.</summary>
        public virtual bool IsEmpty => items.Count == 0;

        public virtual bool IsPropertySet(int index, SheetAxisProperty property)
        {
            var info = index < 0 ? Default : Find(index);
            if (info == null) return false;
            switch (property)
            {
                case SheetAxisProperty.Size: return info.Size != null;
                case SheetAxisProperty.Visible: return !info.Visible;
                case SheetAxisProperty.Resizable: return !info.Resizable;
                case SheetAxisProperty.MergePolicy: return info.MergePolicy != null;
                case SheetAxisProperty.PageBreak: return info.PageBreak;
                case SheetAxisProperty.SortIndicator: return info.SortIndicator != SortIndicator.None;
                default: return info.Tag != null;
            }
        }

        /// <summary>Takes a row's or column's own setting off, so that it follows the default again.</summary>
        public virtual void ResetProperty(int index, SheetAxisProperty property)
        {
            var info = Find(index);
            if (info == null) return;
            switch (property)
            {
                case SheetAxisProperty.Size: info.Size = index < 0 ? info.Size : null; break;
                case SheetAxisProperty.Visible: info.Visible = true; break;
                case SheetAxisProperty.Resizable: info.Resizable = true; break;
                case SheetAxisProperty.MergePolicy: info.MergePolicy = null; break;
                case SheetAxisProperty.PageBreak: info.PageBreak = false; break;
                case SheetAxisProperty.SortIndicator: info.SortIndicator = SortIndicator.None; break;
                default: info.Tag = null; break;
            }
            Changing(index, property == SheetAxisProperty.Size || property == SheetAxisProperty.Visible);
        }

        /// <summary>Takes off what is set on count items from index.</summary>
        public virtual void Clear(int index, int count)
        {
            for (int i = index; i < index + count; i++) items.Remove(i);
            OnChanged(new SheetAxisModelEventArgs(SheetAxisModelEventType.ModelUpdated, index, count));
        }

        /// <summary>Copies the settings of count items from one index to another.</summary>
        public virtual void Copy(int fromIndex, int toIndex, int count)
        {
            var copies = Enumerable.Range(0, count).Select(i => Find(fromIndex + i)?.Clone()).ToList();
            for (int i = 0; i < count; i++)
                if (copies[i] == null) items.Remove(toIndex + i);
                else items[toIndex + i] = copies[i];
            OnChanged(new SheetAxisModelEventArgs(SheetAxisModelEventType.ModelUpdated, toIndex, count));
        }

        /// <summary>Moves the settings of count items to another index (what stood there is replaced).</summary>
        public virtual void Move(int fromIndex, int toIndex, int count)
        {
            var moved = Enumerable.Range(0, count).Select(i => Find(fromIndex + i)).ToList();
            for (int i = 0; i < count; i++) items.Remove(fromIndex + i);
            for (int i = 0; i < count; i++)
                if (moved[i] == null) items.Remove(toIndex + i);
                else items[toIndex + i] = moved[i];
            OnChanged(new SheetAxisModelEventArgs(SheetAxisModelEventType.ModelUpdated, Math.Min(fromIndex, toIndex), count));
        }

        /// <summary>Swaps the settings of two runs of count items.</summary>
        public virtual void Swap(int index1, int index2, int count)
        {
            for (int i = 0; i < count; i++)
            {
                var first = Find(index1 + i);
                var second = Find(index2 + i);
                items.Remove(index1 + i);
                items.Remove(index2 + i);
                if (second != null) items[index1 + i] = second;
                if (first != null) items[index2 + i] = first;
            }
            OnChanged(new SheetAxisModelEventArgs(SheetAxisModelEventType.ModelUpdated, Math.Min(index1, index2), count));
        }

        /// <summary>Writes the default and each item's settings as XML elements.</summary>
        public virtual void Serialize(XmlTextWriter writer)
        {
            writer.WriteElementString("Count", Count.ToString());
            foreach (var pair in new[] { new KeyValuePair<int, AxisInfo>(-1, Default) }.Concat(items.OrderBy(p => p.Key)))
            {
                writer.WriteStartElement("Item");
                writer.WriteAttributeString("Index", pair.Key.ToString());
                var info = pair.Value;
                if (info.Size != null) writer.WriteAttributeString("Size", info.Size.ToString());
                if (!info.Visible) writer.WriteAttributeString("Visible", "False");
                if (!info.Resizable) writer.WriteAttributeString("Resizable", "False");
                if (info.PageBreak) writer.WriteAttributeString("PageBreak", "True");
                if (info.SortIndicator != SortIndicator.None) writer.WriteAttributeString("SortIndicator", info.SortIndicator.ToString());
                if (info.MergePolicy != null) writer.WriteAttributeString("MergePolicy", info.MergePolicy.ToString());
                if (info.Tag != null) writer.WriteAttributeString("Tag", info.Tag.ToString());
                writer.WriteEndElement();
            }
        }

        /// <summary>Reads what Serialize wrote, from the element the reader stands on; false where it finds none.</summary>
        public virtual bool Deserialize(XmlReader reader)
        {
            var element = (XmlElement)new XmlDocument().ReadNode(reader);
            if (element == null) return false;
            var read = new Dictionary<int, AxisInfo>();
            AxisInfo fallback = null;
            foreach (XmlElement item in element.GetElementsByTagName("Item"))
            {
                var info = new AxisInfo();
                string Attribute(string name) => item.HasAttribute(name) ? item.GetAttribute(name) : null;
                if (Attribute("Size") != null) info.Size = int.Parse(Attribute("Size"));
                info.Visible = Attribute("Visible") != "False";
                info.Resizable = Attribute("Resizable") != "False";
                info.PageBreak = Attribute("PageBreak") == "True";
                if (Attribute("SortIndicator") != null) info.SortIndicator = (SortIndicator)Enum.Parse(typeof(SortIndicator), Attribute("SortIndicator"));
                if (Attribute("MergePolicy") != null) info.MergePolicy = (MergePolicy)Enum.Parse(typeof(MergePolicy), Attribute("MergePolicy"));
                info.Tag = Attribute("Tag");
                int index = int.Parse(item.GetAttribute("Index"));
                if (index < 0) fallback = info;
                else read[index] = info;
            }
            if (fallback == null) return false;
            if (fallback.Size == null) fallback.Size = Default.Size;
            Default = fallback;
            items = read;
            if (int.TryParse(element["Count"]?.InnerText, out var count)) Count = count;
            OnChanged(new SheetAxisModelEventArgs(SheetAxisModelEventType.ModelUpdated, -1, -1));
            return true;
        }
    }

    /// <summary>The axis model a sheet starts with.</summary>
    public class DefaultSheetAxisModel : BaseSheetAxisModel
    {
        public DefaultSheetAxisModel() : this(0, SheetAxisOrientation.Vertical) { }

        /// <summary>An axis of count items laid out as the orientation says (rows 20 pixels high, columns 60 wide).</summary>
        public DefaultSheetAxisModel(int count, SheetAxisOrientation orientation) : this(count, orientation, null) { }

        /// <summary>As above, taking its default settings from another model.</summary>
        public DefaultSheetAxisModel(int count, SheetAxisOrientation orientation, DefaultSheetAxisModel defaults)
        {
            Count = count;
            Orientation = orientation;
            Default = defaults?.Default.Clone() ?? new AxisInfo { Size = orientation == SheetAxisOrientation.Horizontal ? 60 : 20 };
        }

        internal DefaultSheetAxisModel(int size) => Default.Size = size;

        public SheetAxisOrientation Orientation { get; }

        /// <summary>The sheet whose area the model is laid out for.</summary>
        public SheetView Parent => Sheet;
    }
}
