// Stand-in for the Zoom.Net binding: the YAZ ZOOM C functions (libyaz.so.5) it calls, and how
// their errors become the binding's exceptions.
using System;
using System.Runtime.InteropServices;
using System.Text;

namespace Zoom.Net
{
    internal static class Yaz
    {
        private const string Lib = "libyaz.so.5";

        [DllImport(Lib)] public static extern IntPtr ZOOM_connection_create(IntPtr options);
        [DllImport(Lib)] public static extern void ZOOM_connection_connect(IntPtr c, byte[] host, int portnum);
        [DllImport(Lib)] public static extern void ZOOM_connection_destroy(IntPtr c);
        [DllImport(Lib)] public static extern void ZOOM_connection_option_set(IntPtr c, byte[] key, byte[] val);
        [DllImport(Lib)] public static extern int ZOOM_connection_error_x(IntPtr c, out IntPtr msg, out IntPtr addinfo, out IntPtr diagset);
        [DllImport(Lib)] public static extern IntPtr ZOOM_connection_search_pqf(IntPtr c, byte[] q);
        [DllImport(Lib)] public static extern UIntPtr ZOOM_resultset_size(IntPtr r);
        [DllImport(Lib)] public static extern IntPtr ZOOM_resultset_record(IntPtr r, UIntPtr pos);
        [DllImport(Lib)] public static extern void ZOOM_resultset_destroy(IntPtr r);
        [DllImport(Lib)] public static extern IntPtr ZOOM_record_get(IntPtr rec, byte[] type, out int len);
        [DllImport(Lib)] public static extern IntPtr ZOOM_connection_package(IntPtr c, IntPtr options);
        [DllImport(Lib)] public static extern void ZOOM_package_option_setl(IntPtr p, byte[] key, byte[] val, int len);
        [DllImport(Lib)] public static extern void ZOOM_package_send(IntPtr p, byte[] type);
        [DllImport(Lib)] public static extern void ZOOM_package_destroy(IntPtr p);

        // ZOOM error codes (zoom.h).
        private const int ERROR_CONNECT = 10000;
        private const int ERROR_TIMEOUT = 10007;

        // Strings go to YAZ in the system's code page, as the binding's ANSI marshalling sends them:
        // FrmZSearch reads its query bytes back through Encoding.Default for that.
        private static readonly Encoding Ansi = Encoding.Default;

        public static byte[] Bytes(string s)
        {
            byte[] b = Ansi.GetBytes(s ?? "");
            Array.Resize(ref b, b.Length + 1);
            return b;
        }

        public static void SetOption(IntPtr c, string key, string value)
        {
            if (value != null) ZOOM_connection_option_set(c, Bytes(key), Bytes(value));
        }

        /// <summary>Throws the exception for the connection's last error, if it has one.</summary>
        public static void Check(IntPtr c)
        {
            IntPtr msg, addinfo, diagset;
            int code = ZOOM_connection_error_x(c, out msg, out addinfo, out diagset);
            if (code == 0) return;
            string text = Marshal.PtrToStringAnsi(msg) + (addinfo == IntPtr.Zero ? "" : ": " + Marshal.PtrToStringAnsi(addinfo));
            if (Marshal.PtrToStringAnsi(diagset) == "Bib-1") throw new Bib1Exception(text);
            if (code == ERROR_CONNECT) throw new ConnectionUnavailableException(text);
            if (code == ERROR_TIMEOUT) throw new ConnectionTimeoutException(text);
            throw new ZoomImplementationException(text);
        }
    }

    public class ZoomImplementationException : Exception
    {
        public ZoomImplementationException(string message) : base(message) { }
    }

    public class ConnectionUnavailableException : ZoomImplementationException
    {
        public ConnectionUnavailableException(string message) : base(message) { }
    }

    public class ConnectionTimeoutException : ZoomImplementationException
    {
        public ConnectionTimeoutException(string message) : base(message) { }
    }

    public class Bib1Exception : ZoomImplementationException
    {
        public Bib1Exception(string message) : base(message) { }
    }
}
