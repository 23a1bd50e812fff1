// Part of the Infragistics stand-in: reads lists and their item properties from a data source for the grid and combo.
using System;
using System.Collections;
using System.ComponentModel;
using System.Data;
using System.Linq;
using System.Windows.Forms;

namespace Infragistics.Win
{
    internal static class ListHelper
    {
        // The list that a data source and member stand for.
        internal static IList ListOf(object source, string member)
        {
            if (source is DataSet ds) return string.IsNullOrEmpty(member) ? ds.Tables.Count > 0 ? ds.Tables[0].DefaultView : null : Navigate(ds, member);
            if (source is IListSource ls) source = ls.GetList();
            // A member of a BindingSource is a property of its current item.
            if (!string.IsNullOrEmpty(member) && source is BindingSource bs) source = bs.Current;
            if (!string.IsNullOrEmpty(member)) source = source == null ? null : TypeDescriptor.GetProperties(source)[member]?.GetValue(source);
            return source as IList ?? (source is IEnumerable e ? e.Cast<object>().ToList() : source == null ? null : new ArrayList { source });
        }

        static IList Navigate(DataSet ds, string member)
        {
            var parts = member.Split('.');
            var view = ds.Tables[parts[0]].DefaultView;
            if (parts.Length == 1) return view;
            var pds = ((ITypedList)view).GetItemProperties(null);
            return pds[parts[1]] == null || view.Count == 0 ? (IList)new ArrayList() : (IList)pds[parts[1]].GetValue(view[0]);
        }

        // The properties of the items of a list, or of the items of a child list reached through the given list properties.
        internal static PropertyDescriptorCollection ItemProps(IList list, PropertyDescriptor[] path)
        {
            if (list is ITypedList tl && !(list is BindingSource && path != null && path.Length > 1))
                try { return tl.GetItemProperties(path == null || path.Length == 0 ? null : path); } catch (NotImplementedException) { }
            var t = list is BindingSource bs ? ItemType(bs.List?.GetType(), bs.List) : ItemType(list?.GetType(), list);
            foreach (var p in path ?? new PropertyDescriptor[0]) t = ItemType(p.PropertyType, null);
            return t == null || t == typeof(object) ? new PropertyDescriptorCollection(null) : TypeDescriptor.GetProperties(t);
        }

        internal static Type ItemType(Type listType, IList list)
        {
            if (listType == null) return null;
            if (listType.IsArray) return listType.GetElementType();
            var idx = listType.GetProperties().FirstOrDefault(p => p.GetIndexParameters().Length == 1 && p.GetIndexParameters()[0].ParameterType == typeof(int) && p.PropertyType != typeof(object));
            if (idx != null) return idx.PropertyType;
            var g = listType.GetInterfaces().Concat(new[] { listType }).FirstOrDefault(i => i.IsGenericType && i.GetGenericTypeDefinition() == typeof(System.Collections.Generic.IEnumerable<>));
            if (g != null) return g.GetGenericArguments()[0];
            return list != null && list.Count > 0 && list[0] != null ? list[0].GetType() : typeof(object);
        }
    }
}
