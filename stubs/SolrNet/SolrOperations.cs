// Stand-in for SolrNet's document operations: Startup.Init registers an ISolrOperations(Of T)
// for the document class T, which maps T's SolrField properties to Solr update messages and maps
// the documents of select responses back to T.
using System;
using System.Collections;
using System.Collections.Generic;
using System.Globalization;
using System.IO;
using System.Linq;
using System.Reflection;
using System.Text;
using System.Xml;
using System.Xml.Linq;
using Microsoft.Practices.ServiceLocation;
using SolrNet.Attributes;
using SolrNet.Impl;

namespace SolrNet
{
    public static class Startup
    {
        public static void Init<T>(SolrConnection connection)
        {
            ServiceLocator.Register(typeof(ISolrOperations<T>), new SolrServer<T>(connection));
        }
    }

    public interface ISolrQuery
    {
        string Query { get; }
    }

    public class SolrQuery : ISolrQuery
    {
        public SolrQuery(string query) { Query = query; }
        public string Query { get; private set; }
    }

    /// <summary>field:"value", the value quoted so that any character in it is taken literally.</summary>
    public class SolrQueryByField : SolrQuery
    {
        public SolrQueryByField(string fieldName, string fieldValue)
            : base(fieldName + ":\"" + fieldValue.Replace("\\", "\\\\").Replace("\"", "\\\"") + "\"") { }
    }

    public interface ISolrQueryResults<T> : IList<T> { }

    public class SolrQueryResults<T> : List<T>, ISolrQueryResults<T> { }

    /// <summary>The status part of a Solr response.</summary>
    public class ResponseHeader { }

    public interface ISolrOperations<T>
    {
        void Add(T doc);
        void Delete(string id);
        void Delete(ISolrQuery query);
        ISolrQueryResults<T> Query(ISolrQuery query);
    }

    internal class SolrServer<T> : ISolrOperations<T>
    {
        private readonly SolrConnection connection;
        private readonly Dictionary<string, PropertyInfo> fields = new Dictionary<string, PropertyInfo>();

        public SolrServer(SolrConnection connection)
        {
            this.connection = connection;
            foreach (PropertyInfo p in typeof(T).GetProperties())
                foreach (SolrFieldAttribute a in p.GetCustomAttributes(typeof(SolrFieldAttribute), true))
                    fields[a.FieldName] = p;
        }

        public void Add(T doc)
        {
            Update(w =>
            {
                w.WriteStartElement("add");
                w.WriteStartElement("doc");
                foreach (KeyValuePair<string, PropertyInfo> f in fields)
                {
                    object value = f.Value.GetValue(doc, null);
                    IEnumerable values = value is string ? new[] { value } : value as IEnumerable ?? new[] { value };
                    foreach (object v in values)
                    {
                        if (v == null) continue;
                        w.WriteStartElement("field");
                        w.WriteAttributeString("name", f.Key);
                        w.WriteString(Convert.ToString(v, CultureInfo.InvariantCulture));
                        w.WriteEndElement();
                    }
                }
                w.WriteEndElement();
                w.WriteEndElement();
            });
        }

        public void Delete(string id)
        {
            Update(w => { w.WriteStartElement("delete"); w.WriteElementString("id", id); w.WriteEndElement(); });
        }

        public void Delete(ISolrQuery query)
        {
            Update(w => { w.WriteStartElement("delete"); w.WriteElementString("query", query.Query); w.WriteEndElement(); });
        }

        public ISolrQueryResults<T> Query(ISolrQuery query)
        {
            string body = connection.Get("/select", "q=" + Uri.EscapeDataString(query.Query) + "&wt=xml");
            XElement result = XDocument.Parse(body).Root.Elements("result").First();
            SolrQueryResults<T> docs = new SolrQueryResults<T>();
            foreach (XElement d in result.Elements("doc"))
            {
                T doc = Activator.CreateInstance<T>();
                foreach (XElement f in d.Elements())
                {
                    PropertyInfo p;
                    if (!fields.TryGetValue((string)f.Attribute("name") ?? "", out p)) continue;
                    List<string> values = f.Name == "arr" ? f.Elements().Select(e => e.Value).ToList() : new List<string> { f.Value };
                    if (p.PropertyType == typeof(string))
                        p.SetValue(doc, values.FirstOrDefault(), null);
                    else
                        p.SetValue(doc, values, null);
                }
                docs.Add(doc);
            }
            return docs;
        }

        private void Update(Action<XmlWriter> write)
        {
            StringBuilder xml = new StringBuilder();
            using (XmlWriter w = XmlWriter.Create(xml, new XmlWriterSettings { OmitXmlDeclaration = true }))
                write(w);
            connection.Post("/update", xml.ToString());
        }
    }
}
