// Part of the stand-in for the grid control library (shared/STANDIN.md): the XML form in which the
// stand-in's objects serialize their simple settings (text, numbers, flags, enumerations, colours
// and fonts): one element per public property that can be written back.
using System;
using System.ComponentModel;
using System.Drawing;
using System.Globalization;
using System.Linq;
using System.Reflection;
using System.Xml;

namespace FarPoint.Win.Spread
{
    internal static class XmlState
    {
        private static bool Simple(Type type) =>
            type == typeof(string) || type.IsPrimitive || type.IsEnum || type == typeof(decimal) || type == typeof(DateTime) || type == typeof(Color) || type == typeof(Font);

        /// <summary>The simple settable properties, each name once (a property that hides another wins).</summary>
        private static PropertyInfo[] Settable(object target) =>
            target.GetType().GetProperties(BindingFlags.Public | BindingFlags.Instance)
                .Where(p => p.CanRead && p.CanWrite && p.GetIndexParameters().Length == 0 && Simple(Nullable.GetUnderlyingType(p.PropertyType) ?? p.PropertyType))
                .GroupBy(p => p.Name).Select(g => g.OrderByDescending(p => Depth(p.DeclaringType)).First()).ToArray();

        private static int Depth(Type type) => type == null ? 0 : 1 + Depth(type.BaseType);

        /// <summary>Writes an element for each simple property of an object that holds a value.</summary>
        internal static void Write(XmlWriter writer, object source)
        {
            foreach (var property in Settable(source))
            {
                var value = property.GetValue(source);
                if (value == null || (value is Color color && color.IsEmpty) || (value is char ch && ch == '\0')) continue;
                writer.WriteStartElement(property.Name);
                writer.WriteString(value is Color c ? c.ToArgb().ToString(CultureInfo.InvariantCulture)
                    : value is Font f ? new FontConverter().ConvertToInvariantString(f)
                    : value is double d ? d.ToString("R", CultureInfo.InvariantCulture) : value is float x ? x.ToString("R", CultureInfo.InvariantCulture)
                    : Convert.ToString(value, CultureInfo.InvariantCulture));
                writer.WriteEndElement();
            }
        }

        /// <summary>Sets each simple property that an element of Write names.</summary>
        internal static void Read(XmlElement element, object target)
        {
            foreach (var property in Settable(target))
            {
                var item = element[property.Name];
                if (item == null) continue;
                var type = Nullable.GetUnderlyingType(property.PropertyType) ?? property.PropertyType;
                object value = type == typeof(Color) ? Color.FromArgb(int.Parse(item.InnerText, CultureInfo.InvariantCulture))
                    : type == typeof(Font) ? new FontConverter().ConvertFromInvariantString(item.InnerText)
                    : type.IsEnum ? Enum.Parse(type, item.InnerText)
                    : Convert.ChangeType(item.InnerText, type, CultureInfo.InvariantCulture);
                property.SetValue(target, value);
            }
        }

        /// <summary>Reads the element the reader stands on into an object; false where there is none.</summary>
        internal static bool Read(XmlReader reader, object target)
        {
            var element = new XmlDocument().ReadNode(reader) as XmlElement;
            if (element == null) return false;
            Read(element, target);
            return true;
        }
    }
}
