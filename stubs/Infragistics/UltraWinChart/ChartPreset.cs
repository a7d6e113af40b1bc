// Stand-in for the preset files of the Infragistics UltraChart (Infragistics.UltraChart.Resources): a chart's
// settings as text, one "Path.To.Setting=value" line for each setting that differs from a new chart's, and
// read back onto another chart.
using System;
using System.Collections;
using System.ComponentModel;
using System.IO;
using System.Reflection;
using System.Text;

namespace Infragistics.UltraChart.Resources
{
    public static class ChartPreset
    {
        private const string AppearanceNamespace = "Infragistics.UltraChart.Resources.Appearance";

        /// <summary>Writes the named properties of settings, and the settings below them, where they differ from defaults.</summary>
        public static void Write(object settings, object defaults, string[] propertyNames, TextWriter writer)
        {
            foreach (string name in propertyNames)
                WriteProperty(settings, defaults, settings.GetType().GetProperty(name), "", writer);
        }

        private static void WriteProperty(object settings, object defaults, PropertyInfo property, string prefix, TextWriter writer)
        {
            object value = property.GetValue(settings, null);
            object defaultValue = property.GetValue(defaults, null);
            string path = prefix + property.Name;
            if (value is IList list)
            {
                // A list of effects is kept as how many it holds; an effect has no settings of its own.
                if (list.Count != ((IList)defaultValue).Count)
                    writer.WriteLine(path + "=" + list.Count);
            }
            else if (property.PropertyType.Namespace == AppearanceNamespace)
            {
                if (value != null)
                    foreach (PropertyInfo inner in property.PropertyType.GetProperties())
                        WriteProperty(value, defaultValue, inner, path + ".", writer);
            }
            else if (property.CanWrite)
            {
                TypeConverter converter = TypeDescriptor.GetConverter(property.PropertyType);
                if (!converter.CanConvertFrom(typeof(string)))
                    return;
                string text = converter.ConvertToInvariantString(value);
                if (text != converter.ConvertToInvariantString(defaultValue))
                    writer.WriteLine(path + "=" + text.Replace("\\", "\\\\").Replace("\r", "\\r").Replace("\n", "\\n"));
            }
        }

        /// <summary>Sets each setting that the preset names on settings.</summary>
        public static void Read(object settings, TextReader reader)
        {
            string line;
            while ((line = reader.ReadLine()) != null)
            {
                int equals = line.IndexOf('=');
                if (equals <= 0)
                    continue;
                string[] path = line.Substring(0, equals).Split('.');
                object target = settings;
                for (int i = 0; i < path.Length - 1; i++)
                    target = target.GetType().GetProperty(path[i]).GetValue(target, null);
                PropertyInfo property = target.GetType().GetProperty(path[path.Length - 1]);
                string text = Unescape(line.Substring(equals + 1));
                if (property.GetValue(target, null) is IList list)
                {
                    list.Clear();
                    Type itemType = property.PropertyType.GetGenericArguments()[0];
                    for (int i = int.Parse(text); i > 0; i--)
                        list.Add(Activator.CreateInstance(itemType));
                }
                else
                {
                    property.SetValue(target, TypeDescriptor.GetConverter(property.PropertyType).ConvertFromInvariantString(text), null);
                }
            }
        }

        private static string Unescape(string text)
        {
            StringBuilder result = new StringBuilder();
            for (int i = 0; i < text.Length; i++)
            {
                if (text[i] == '\\' && i + 1 < text.Length)
                {
                    char next = text[++i];
                    result.Append(next == 'n' ? '\n' : next == 'r' ? '\r' : next);
                }
                else
                {
                    result.Append(text[i]);
                }
            }
            return result.ToString();
        }
    }
}
