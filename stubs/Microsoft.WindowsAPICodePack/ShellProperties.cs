// Stand-in for Microsoft.WindowsAPICodePack.Shell's property system (see the .csproj): a file's
// properties as Linux has them, under the Windows canonical names. Writing a value is refused.
using System;
using System.Collections;
using System.Collections.Generic;
using System.Drawing;
using System.Globalization;
using System.IO;
using System.IO.Compression;
using System.Linq;
using System.Runtime.InteropServices;
using System.Text;
using System.Xml.Linq;
using Microsoft.WindowsAPICodePack.Shell.PropertySystem;

namespace Microsoft.WindowsAPICodePack.Shell
{
    public class ShellObject
    {
        private ShellObject(string path)
        {
            Properties = new ShellProperties(new ShellPropertyCollection(path));
        }

        public static ShellObject FromParsingName(string parsingName)
        {
            if (!File.Exists(parsingName) && !Directory.Exists(parsingName))
                throw new FileNotFoundException("No such file or folder.", parsingName);
            return new ShellObject(parsingName);
        }

        public ShellProperties Properties { get; private set; }
    }

    public class ShellProperties
    {
        private readonly ShellPropertyCollection _all;

        internal ShellProperties(ShellPropertyCollection all) { _all = all; }

        /// <summary>The named property; one the file lacks has no value.</summary>
        public IShellProperty GetProperty(string canonicalPropertyName)
        {
            return _all.FirstOrDefault(p => p.CanonicalName == canonicalPropertyName)
                ?? new ShellProperty<string>(canonicalPropertyName, null);
        }
    }
}

namespace Microsoft.WindowsAPICodePack.Shell.PropertySystem
{
    public enum PropertyDisplayType { String = 0, Number = 1, Boolean = 2, DateTime = 3, Enumerated = 4 }

    public enum PropertyDescriptionFormatOptions { None = 0 }

    public enum PropertyAggregationType { Default = 0, First = 1, Sum = 2, Average = 3, DateRange = 4, Union = 5, Maximum = 6, Minimum = 7 }

    [Flags]
    public enum PropertyTypeOptions
    {
        None = 0, MultipleValues = 0x1, IsInnate = 0x2, IsGroup = 0x4, CanGroupBy = 0x8, CanStackBy = 0x10,
        IsTreeProperty = 0x20, IncludeInFullTextQuery = 0x40, IsViewable = 0x80, IsQueryable = 0x100,
        CanBePurged = 0x200, IsSystemProperty = int.MinValue,
    }

    public struct PropertyKey
    {
        public PropertyKey(Guid formatId, int propertyId)
        {
            FormatId = formatId;
            PropertyId = propertyId;
        }

        public Guid FormatId { get; private set; }
        public int PropertyId { get; private set; }
    }

    public interface IShellProperty
    {
        string CanonicalName { get; }
        object ValueAsObject { get; }
        Type ValueType { get; }
        ShellPropertyDescription Description { get; }
        string FormatForDisplay(PropertyDescriptionFormatOptions format);
    }

    public class ShellProperty<T> : IShellProperty
    {
        private readonly T _value;

        internal ShellProperty(string canonicalName, T value)
        {
            CanonicalName = canonicalName;
            _value = value;
        }

        public string CanonicalName { get; private set; }

        public T Value
        {
            get { return _value; }
            set { throw new InvalidOperationException("The property " + CanonicalName + " cannot be written here."); }
        }

        public object ValueAsObject { get { return _value; } }
        public Type ValueType { get { return typeof(T); } }
        public ShellPropertyDescription Description { get { return SystemProperties.GetPropertyDescription(CanonicalName); } }

        /// <summary>Several values are joined with "; ".</summary>
        public string FormatForDisplay(PropertyDescriptionFormatOptions format)
        {
            var many = _value as string[];
            if (many != null) return string.Join("; ", many);
            return _value == null ? "" : Convert.ToString(_value, CultureInfo.CurrentCulture);
        }
    }

    public class ShellPropertyDescription
    {
        internal ShellPropertyDescription(string canonicalName, PropertyKey key, Type valueType, PropertyDisplayType displayType)
        {
            CanonicalName = canonicalName;
            PropertyKey = key;
            ValueType = valueType;
            DisplayType = displayType;
        }

        public string CanonicalName { get; private set; }
        public PropertyKey PropertyKey { get; private set; }
        public Type ValueType { get; private set; }
        public PropertyDisplayType DisplayType { get; private set; }
        public string DisplayName { get { return CanonicalName.Substring(CanonicalName.LastIndexOf('.') + 1); } }
        public string EditInvitation { get { return ""; } }
        public VarEnum VarEnumType { get { return ValueType == typeof(string[]) ? VarEnum.VT_VECTOR | VarEnum.VT_LPWSTR : ValueType == typeof(ulong?) ? VarEnum.VT_UI8 : ValueType == typeof(DateTime?) ? VarEnum.VT_FILETIME : VarEnum.VT_LPWSTR; } }
        public uint DefaultColumWidth { get { return 20; } }
        public PropertyAggregationType AggregationTypes { get { return PropertyAggregationType.Default; } }
        public PropertyTypeOptions TypeFlags
        {
            get { return PropertyTypeOptions.IsViewable | PropertyTypeOptions.IsSystemProperty | (ValueType == typeof(string[]) ? PropertyTypeOptions.MultipleValues : PropertyTypeOptions.None); }
        }
    }

    public static class SystemProperties
    {
        private static readonly Guid Summary = new Guid("F29F85E0-4FF9-1068-AB91-08002B27B3D9");
        private static readonly Guid Storage = new Guid("B725F130-47EF-101A-A5F1-02608C9EEBAC");
        private static readonly Guid DocSummary = new Guid("D5CDD502-2E9C-101B-9397-08002B2CF9AE");

        private static readonly Dictionary<string, ShellPropertyDescription> Known = new[]
        {
            new ShellPropertyDescription("System.Title", new PropertyKey(Summary, 2), typeof(string), PropertyDisplayType.String),
            new ShellPropertyDescription("System.Subject", new PropertyKey(Summary, 3), typeof(string), PropertyDisplayType.String),
            new ShellPropertyDescription("System.Author", new PropertyKey(Summary, 4), typeof(string[]), PropertyDisplayType.String),
            new ShellPropertyDescription("System.Keywords", new PropertyKey(Summary, 5), typeof(string[]), PropertyDisplayType.String),
            new ShellPropertyDescription("System.Comment", new PropertyKey(Summary, 6), typeof(string), PropertyDisplayType.String),
            new ShellPropertyDescription("System.Company", new PropertyKey(DocSummary, 15), typeof(string), PropertyDisplayType.String),
            new ShellPropertyDescription("System.ContentType", new PropertyKey(DocSummary, 26), typeof(string), PropertyDisplayType.String),
            new ShellPropertyDescription("System.Copyright", new PropertyKey(new Guid("64440492-4C8B-11D1-8B70-080036B11A03"), 11), typeof(string), PropertyDisplayType.String),
            new ShellPropertyDescription("System.ItemNameDisplay", new PropertyKey(Storage, 10), typeof(string), PropertyDisplayType.String),
            new ShellPropertyDescription("System.Size", new PropertyKey(Storage, 12), typeof(ulong?), PropertyDisplayType.Number),
            new ShellPropertyDescription("System.DateModified", new PropertyKey(Storage, 14), typeof(DateTime?), PropertyDisplayType.DateTime),
            new ShellPropertyDescription("System.DateCreated", new PropertyKey(Storage, 15), typeof(DateTime?), PropertyDisplayType.DateTime),
        }.ToDictionary(d => d.CanonicalName);

        public static ShellPropertyDescription GetPropertyDescription(string canonicalName)
        {
            ShellPropertyDescription d;
            if (Known.TryGetValue(canonicalName, out d)) return d;
            throw new ArgumentException("Unknown property: " + canonicalName, "canonicalName");
        }
    }

    /// <summary>The properties the file has, read from the file system and the file's own metadata.</summary>
    public class ShellPropertyCollection : IEnumerable<IShellProperty>
    {
        private static readonly Dictionary<string, string> ContentTypes = new Dictionary<string, string>
        {
            { ".pdf", "application/pdf" }, { ".jpg", "image/jpeg" }, { ".jpeg", "image/jpeg" }, { ".png", "image/png" },
            { ".gif", "image/gif" }, { ".doc", "application/msword" }, { ".xls", "application/vnd.ms-excel" },
            { ".docx", "application/vnd.openxmlformats-officedocument.wordprocessingml.document" },
            { ".xlsx", "application/vnd.openxmlformats-officedocument.spreadsheetml.sheet" },
            { ".txt", "text/plain" }, { ".htm", "text/html" }, { ".html", "text/html" }, { ".xml", "text/xml" },
        };

        private readonly List<IShellProperty> _properties = new List<IShellProperty>();

        public ShellPropertyCollection(string path)
        {
            var info = new FileInfo(path);
            string ext = info.Extension.ToLowerInvariant();
            Add("System.ItemNameDisplay", info.Name);
            if (info.Exists) _properties.Add(new ShellProperty<ulong?>("System.Size", (ulong)info.Length));
            _properties.Add(new ShellProperty<DateTime?>("System.DateCreated", File.GetCreationTime(path)));
            _properties.Add(new ShellProperty<DateTime?>("System.DateModified", File.GetLastWriteTime(path)));
            string type;
            if (ContentTypes.TryGetValue(ext, out type)) Add("System.ContentType", type);
            if (!info.Exists) return;
            try
            {
                if (ext == ".docx" || ext == ".xlsx") ReadOfficeProperties(path);
                else if (ext == ".pdf") ReadPdfProperties(path);
                else if (ext == ".jpg" || ext == ".jpeg") ReadExif(path);
            }
            catch (Exception ex) when (ex is IOException || ex is InvalidDataException || ex is ArgumentException || ex is System.Xml.XmlException || ex is InvalidOperationException)
            {
                // A damaged document still has its file-system properties.
            }
        }

        private void Add(string name, string value)
        {
            if (string.IsNullOrEmpty(value)) return;
            if (SystemProperties.GetPropertyDescription(name).ValueType == typeof(string[]))
                _properties.Add(new ShellProperty<string[]>(name, value.Split(';').Select(s => s.Trim()).Where(s => s != "").ToArray()));
            else
                _properties.Add(new ShellProperty<string>(name, value));
        }

        /// <summary>docProps/core.xml and docProps/app.xml of an Office Open XML file.</summary>
        private void ReadOfficeProperties(string path)
        {
            using (var zip = ZipFile.OpenRead(path))
            {
                var core = zip.GetEntry("docProps/core.xml");
                if (core != null)
                {
                    XElement root;
                    using (var s = core.Open()) root = XElement.Load(s);
                    Func<string, string> get = n => root.Elements().Where(e => e.Name.LocalName == n).Select(e => e.Value).FirstOrDefault();
                    Add("System.Title", get("title"));
                    Add("System.Subject", get("subject"));
                    Add("System.Author", get("creator"));
                    Add("System.Keywords", get("keywords"));
                    Add("System.Comment", get("description"));
                }
                var app = zip.GetEntry("docProps/app.xml");
                if (app != null)
                {
                    XElement root;
                    using (var s = app.Open()) root = XElement.Load(s);
                    Add("System.Company", root.Elements().Where(e => e.Name.LocalName == "Company").Select(e => e.Value).FirstOrDefault());
                }
            }
        }

        private void ReadPdfProperties(string path)
        {
            using (var doc = PdfSharp.Pdf.IO.PdfReader.Open(path, PdfSharp.Pdf.IO.PdfDocumentOpenMode.InformationOnly))
            {
                Add("System.Title", doc.Info.Title);
                Add("System.Subject", doc.Info.Subject);
                Add("System.Author", doc.Info.Author);
                Add("System.Keywords", doc.Info.Keywords);
            }
        }

        /// <summary>The EXIF tags Windows shows as title, subject, author, comment and copyright.</summary>
        private void ReadExif(string path)
        {
            using (var img = Image.FromFile(path))
            {
                var tags = img.PropertyItems.ToDictionary(p => p.Id);
                Func<int, Encoding, string> text = (id, enc) =>
                    tags.ContainsKey(id) && tags[id].Value != null ? enc.GetString(tags[id].Value).TrimEnd('\0').Trim() : null;
                Add("System.Title", text(0x9C9B, Encoding.Unicode) ?? text(0x010E, Encoding.UTF8));
                Add("System.Subject", text(0x9C9F, Encoding.Unicode));
                Add("System.Author", text(0x9C9D, Encoding.Unicode) ?? text(0x013B, Encoding.UTF8));
                Add("System.Comment", text(0x9C9C, Encoding.Unicode));
                Add("System.Copyright", text(0x8298, Encoding.UTF8));
            }
        }

        public IEnumerator<IShellProperty> GetEnumerator() { return _properties.GetEnumerator(); }

        IEnumerator IEnumerable.GetEnumerator() { return GetEnumerator(); }
    }
}
