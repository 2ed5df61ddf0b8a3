// Stand-in for the Zoom.Net binding: Z39.50 connections, prefix (PQF) queries, result sets,
// records and extended-service packages, each handing on to YAZ's ZOOM C API (see Yaz.cs).
using System;
using System.Collections.Generic;
using System.Runtime.InteropServices;

namespace Zoom.Net
{
    public enum RecordSyntax { USMARC }

    public interface IPrefixQuery
    {
        string Query { get; }
    }

    public static class IPrefixQueryFactory
    {
        public static IPrefixQuery Create(string query) { return new PrefixQuery(query); }

        private class PrefixQuery : IPrefixQuery
        {
            public PrefixQuery(string query) { Query = query; }
            public string Query { get; private set; }
        }
    }

    public interface IRecord
    {
        byte[] Content { get; }
    }

    public interface IResultSet
    {
        uint Size { get; }
        IRecord this[uint index] { get; }
    }

    public interface IConnection : IDisposable
    {
        string DatabaseName { get; set; }
        RecordSyntax Syntax { get; set; }
        string Software { get; set; }
        string TimeOut { get; set; }
        IResultSet Search(IPrefixQuery query);
    }

    public interface IPackage : IDisposable
    {
        string Username { get; set; }
        string Password { get; set; }
        string Software { get; set; }
        RecordSyntax Syntax { get; set; }
        void Connect();
        void SetOption(string name, string value);
        void Send(string type);
    }

    public static class IConnectionFactory
    {
        public static IConnection Create(string host, int port) { return new Connection(host, port); }
    }

    public static class IPackageFactory
    {
        public static IPackage Create(string host, int port) { return new Package(host, port); }
    }

    /// <summary>A ZOOM connection whose options are set before it connects to host:port.</summary>
    internal class Link : IDisposable
    {
        protected IntPtr handle = Yaz.ZOOM_connection_create(IntPtr.Zero);
        private readonly string host;
        private readonly int port;
        private bool connected;
        private string software, username, password, timeOut, databaseName;
        private RecordSyntax syntax;

        public Link(string host, int port) { this.host = host; this.port = port; }

        public string Software { get { return software; } set { software = value; Yaz.SetOption(handle, "implementationName", value); } }
        public string Username { get { return username; } set { username = value; Yaz.SetOption(handle, "user", value); } }
        public string Password { get { return password; } set { password = value; Yaz.SetOption(handle, "password", value); } }
        public string TimeOut { get { return timeOut; } set { timeOut = value; Yaz.SetOption(handle, "timeout", value); } }
        public string DatabaseName { get { return databaseName; } set { databaseName = value; Yaz.SetOption(handle, "databaseName", value); } }
        public RecordSyntax Syntax { get { return syntax; } set { syntax = value; Yaz.SetOption(handle, "preferredRecordSyntax", value.ToString().ToLowerInvariant()); } }

        public bool Disposed { get { return handle == IntPtr.Zero; } }

        public virtual void Connect()
        {
            if (connected) return;
            Yaz.ZOOM_connection_connect(handle, Yaz.Bytes(host), port);
            connected = true;
            Yaz.Check(handle);
        }

        public void Check() { Yaz.Check(handle); }

        public virtual void Dispose()
        {
            if (handle == IntPtr.Zero) return;
            Yaz.ZOOM_connection_destroy(handle);
            handle = IntPtr.Zero;
        }
    }

    internal class Connection : Link, IConnection
    {
        private readonly List<ResultSet> resultSets = new List<ResultSet>();

        public Connection(string host, int port) : base(host, port) { }

        public IResultSet Search(IPrefixQuery query)
        {
            Connect();
            ResultSet r = new ResultSet(this, Yaz.ZOOM_connection_search_pqf(handle, Yaz.Bytes(query.Query)));
            resultSets.Add(r);
            Check();
            return r;
        }

        public override void Dispose()
        {
            foreach (ResultSet r in resultSets) r.Destroy();
            resultSets.Clear();
            base.Dispose();
        }
    }

    internal class ResultSet : IResultSet
    {
        private readonly Connection connection;
        private IntPtr handle;

        public ResultSet(Connection connection, IntPtr handle) { this.connection = connection; this.handle = handle; }

        public uint Size { get { return (uint)Yaz.ZOOM_resultset_size(handle); } }

        /// <summary>The record at index (from 0), fetched now; after the connection is closed,
        /// a record without content.</summary>
        public IRecord this[uint index]
        {
            get
            {
                if (connection.Disposed) return new Record(null);
                IntPtr rec = Yaz.ZOOM_resultset_record(handle, (UIntPtr)index);
                connection.Check();
                int len;
                IntPtr raw = Yaz.ZOOM_record_get(rec, Yaz.Bytes("raw"), out len);
                byte[] content = null;
                if (raw != IntPtr.Zero)
                {
                    content = new byte[len];
                    Marshal.Copy(raw, content, 0, len);
                }
                return new Record(content);
            }
        }

        public void Destroy()
        {
            Yaz.ZOOM_resultset_destroy(handle);
            handle = IntPtr.Zero;
        }
    }

    internal class Record : IRecord
    {
        public Record(byte[] content) { Content = content; }
        public byte[] Content { get; private set; }
    }

    /// <summary>An extended-service package (update, commit ...) sent over its own connection.</summary>
    internal class Package : Link, IPackage
    {
        private IntPtr package;

        public Package(string host, int port) : base(host, port) { }

        public override void Connect()
        {
            base.Connect();
            if (package == IntPtr.Zero) package = Yaz.ZOOM_connection_package(handle, IntPtr.Zero);
        }

        public void SetOption(string name, string value)
        {
            byte[] v = Yaz.Bytes(value);
            Yaz.ZOOM_package_option_setl(package, Yaz.Bytes(name), v, v.Length - 1);
        }

        public void Send(string type)
        {
            Yaz.ZOOM_package_send(package, Yaz.Bytes(type));
            Check();
        }

        public override void Dispose()
        {
            if (package != IntPtr.Zero) Yaz.ZOOM_package_destroy(package);
            package = IntPtr.Zero;
            base.Dispose();
        }
    }
}
