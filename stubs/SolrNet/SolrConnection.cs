// Stand-in for SolrNet's SolrConnection: sends update messages and select queries to the Solr
// server at the given URL through an IHttpWebRequestFactory.
using System;
using System.IO;
using System.Net;
using System.Text;
using HttpWebAdapters;
using SolrNet.Exceptions;

namespace SolrNet.Impl
{
    public class SolrConnection
    {
        public SolrConnection(string serverURL)
        {
            ServerURL = serverURL;
            HttpWebRequestFactory = new HttpWebRequestFactory();
        }

        public string ServerURL { get; set; }
        public IHttpWebRequestFactory HttpWebRequestFactory { get; set; }

        /// <summary>Posts an XML update message to /update and returns the response body.</summary>
        public string Post(string relativeUrl, string xml)
        {
            try
            {
                IHttpWebRequest request = HttpWebRequestFactory.Create(new Uri(ServerURL.TrimEnd('/') + relativeUrl));
                request.Method = "POST";
                request.ContentType = "text/xml; charset=utf-8";
                byte[] body = Encoding.UTF8.GetBytes(xml);
                using (Stream s = request.GetRequestStream())
                    s.Write(body, 0, body.Length);
                return Read(request);
            }
            catch (WebException ex)
            {
                throw new SolrConnectionException(ex);
            }
        }

        /// <summary>Sends a GET with the given query string and returns the response body.</summary>
        public string Get(string relativeUrl, string queryString)
        {
            try
            {
                IHttpWebRequest request = HttpWebRequestFactory.Create(new Uri(ServerURL.TrimEnd('/') + relativeUrl + "?" + queryString));
                request.Method = "GET";
                return Read(request);
            }
            catch (WebException ex)
            {
                throw new SolrConnectionException(ex);
            }
        }

        private static string Read(IHttpWebRequest request)
        {
            using (HttpWebResponse response = request.GetResponse())
            using (StreamReader reader = new StreamReader(response.GetResponseStream(), Encoding.UTF8))
                return reader.ReadToEnd();
        }
    }
}

namespace SolrNet.Exceptions
{
    public class SolrConnectionException : Exception
    {
        public SolrConnectionException(WebException inner) : base(Describe(inner), inner) { }

        // Solr's error body says why it refused the request; the status line alone does not.
        private static string Describe(WebException ex)
        {
            if (ex.Response == null) return ex.Message;
            using (StreamReader reader = new StreamReader(ex.Response.GetResponseStream(), Encoding.UTF8))
                return ex.Message + " " + reader.ReadToEnd();
        }
    }
}
