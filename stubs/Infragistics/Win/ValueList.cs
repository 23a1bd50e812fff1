// Stand-in for Infragistics.Win value lists: the items of combo editors and of grid drop-down columns.
using System.Collections;
using System.Collections.Generic;

namespace Infragistics.Win
{
    public class ValueListItem
    {
        public ValueListItem() { }
        public ValueListItem(object dataValue) { DataValue = dataValue; }
        public ValueListItem(object dataValue, string displayText) { DataValue = dataValue; DisplayText = displayText; }
        public object DataValue { get; set; }
        string text;
        public string DisplayText { get => text ?? DataValue?.ToString() ?? ""; set => text = value; }
        public object ListObject { get; internal set; }
        public override string ToString() => DisplayText;
    }

    public class ValueListItemsCollection : CollectionBase
    {
        internal ValueListItemsCollection(ValueList owner) { ValueList = owner; }
        public ValueList ValueList { get; }
        internal System.Action Changed;
        public ValueListItem this[int i] => (ValueListItem)List[i];
        public int IndexOf(ValueListItem i) => List.IndexOf(i);
        public ValueListItem Add(ValueListItem item) { List.Add(item); return item; }
        public ValueListItem Add(object dataValue) => Add(new ValueListItem(dataValue));
        public ValueListItem Add(object dataValue, string displayText) => Add(new ValueListItem(dataValue, displayText));
        public void AddRange(ValueListItem[] items) { foreach (var i in items) InnerList.Add(i); Changed?.Invoke(); }
        protected override void OnClearComplete() => Changed?.Invoke();
        protected override void OnInsertComplete(int index, object value) => Changed?.Invoke();
        protected override void OnRemoveComplete(int index, object value) => Changed?.Invoke();
    }

    public class ValueList
    {
        public ValueList() { ValueListItems = new ValueListItemsCollection(this); }
        public ValueList(int id) : this() { }
        public string Key { get; set; }
        public ValueListItemsCollection ValueListItems { get; }

        public ValueListItem FindByDataValue(object value)
        {
            foreach (ValueListItem i in ValueListItems) if (Equals(i.DataValue, value) || i.DataValue != null && value != null && i.DataValue.ToString() == value.ToString()) return i;
            return null;
        }

        // The index of the first item whose text starts with the given text, or -1.
        public int FindString(string text)
        {
            for (int i = 0; i < ValueListItems.Count; i++) if (ValueListItems[i].DisplayText.StartsWith(text ?? "", System.StringComparison.CurrentCultureIgnoreCase)) return i;
            return -1;
        }

        // The data value of the item showing the text; index gets its position, or -1.
        public object GetValue(string text, ref int index)
        {
            index = -1;
            for (int i = 0; i < ValueListItems.Count; i++) if (string.Equals(ValueListItems[i].DisplayText, text, System.StringComparison.CurrentCultureIgnoreCase)) { index = i; return ValueListItems[i].DataValue; }
            return null;
        }

        internal string TextOf(object value) => FindByDataValue(value)?.DisplayText ?? value?.ToString() ?? "";
    }

    public class ValueListsCollection : CollectionBase
    {
        public ValueList this[int i] => (ValueList)List[i];
        public ValueList this[string key] { get { foreach (ValueList v in List) if (v.Key == key) return v; return null; } }
        public ValueList Add(string key) { var v = new ValueList { Key = key }; List.Add(v); return v; }
        public void AddRange(ValueList[] lists) { foreach (var v in lists) List.Add(v); }
    }
}
