// Stand-in for SolrNet's HttpWebAdapters: the request factory SolrConnection uses, which the
// program replaces with its own to go through a proxy.
using System;
using System.IO;
using System.Net;

namespace HttpWebAdapters
{
    public interface IHttpWebRequest
    {
        string Method { get; set; }
        string ContentType { get; set; }
        Stream GetRequestStream();
        HttpWebResponse GetResponse();
    }

    public interface IHttpWebRequestFactory
    {
        IHttpWebRequest Create(Uri url);
    }

    public class HttpWebRequestFactory : IHttpWebRequestFactory
    {
        public IHttpWebRequest Create(Uri url)
        {
            return new Adapters.HttpWebRequestAdapter((HttpWebRequest)WebRequest.Create(url));
        }
    }
}

namespace HttpWebAdapters.Adapters
{
    public class HttpWebRequestAdapter : IHttpWebRequest
    {
        private readonly HttpWebRequest request;

        public HttpWebRequestAdapter(HttpWebRequest request) { this.request = request; }

        public string Method { get { return request.Method; } set { request.Method = value; } }
        public string ContentType { get { return request.ContentType; } set { request.ContentType = value; } }
        public Stream GetRequestStream() { return request.GetRequestStream(); }
        public HttpWebResponse GetResponse() { return (HttpWebResponse)request.GetResponse(); }
    }
}
