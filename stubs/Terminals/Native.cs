// The simulated terminal of native/terminals.c, which the control stand-ins below work through.
using System;
using System.Runtime.InteropServices;

namespace Terminals
{
    static class Native
    {
        const string Lib = "libterminals.so";

        [DllImport(Lib)] public static extern bool _ConnectTcpip(int dev, string ip, int port, int pwd);
        [DllImport(Lib)] public static extern bool _ConnectSerial(int dev, int com, int baud);
        [DllImport(Lib)] public static extern int _ConnectP2p(string id, string ip, int port, int pwd, ref int err);
        [DllImport(Lib)] public static extern void _Disconnect(int dev);
        [DllImport(Lib)] public static extern bool _EnableDevice(int dev, int flag);
        [DllImport(Lib)] public static extern void _GetLastError(ref int err, int dev);
        [DllImport(Lib)] public static extern bool _ReadGeneralLogData(int dev);
        [DllImport(Lib)] public static extern bool _ReadAllGLogData(int dev);
        [DllImport(Lib)] public static extern bool _GetGeneralLogData(int dev, ref int tmach, ref int enroll, ref int smach, ref int verify, ref int y, ref int mo, ref int d, ref int h, ref int mi, ref int s);
        [DllImport(Lib)] public static extern bool _EmptyGeneralLogData(int dev);
        [DllImport(Lib)] public static extern bool _ReadAllUserID(int dev);
        [DllImport(Lib)] public static extern bool _GetAllUserID(int dev, ref int enroll, ref int emach, ref int backup, ref int priv, ref int enable);
        [DllImport(Lib)] public static extern bool _GetEnrollData1(int dev, int enroll, int backup, ref int priv, IntPtr buf, ref int pwd);
        [DllImport(Lib)] public static extern bool _SetEnrollData1(int dev, int enroll, int backup, int priv, IntPtr buf, int pwd);
        [DllImport(Lib)] public static extern bool _DeleteEnrollData(int dev, int enroll, int emach, int backup);
        [DllImport(Lib)] public static extern bool _EmptyEnrollData(int dev);
        [DllImport(Lib)] public static extern bool _ClearKeeperData(int dev);
        [DllImport(Lib)] public static extern bool _ModifyPrivilege(int dev, int enroll, int emach, int backup, int priv);
        [DllImport(Lib)] public static extern bool _SetUserName1(int dev, int enroll, string name);
        [DllImport(Lib)] public static extern bool _GetCompanyName1(int dev, [MarshalAs(UnmanagedType.LPStr)] ref string name);
        [DllImport(Lib)] public static extern bool _SetCompanyName1(int dev, int kind, string name);
        [DllImport(Lib)] public static extern bool _GetSerialNumber(int dev, [MarshalAs(UnmanagedType.LPStr)] ref string serial);
        [DllImport(Lib)] public static extern bool _GetDeviceTime(int dev, ref int y, ref int mo, ref int d, ref int h, ref int mi, ref int s, ref int dow);
        [DllImport(Lib)] public static extern bool _SetDeviceTime(int dev);
        [DllImport(Lib)] public static extern bool _GetDeviceStatus(int dev, int idx, ref int value);
        [DllImport(Lib)] public static extern bool _GetDeviceInfo(int dev, int idx, ref int value);
        [DllImport(Lib)] public static extern bool _GeneralOperationXML(int dev, [MarshalAs(UnmanagedType.LPStr)] ref string xml);
        [DllImport(Lib)] public static extern void _XML_AddString([MarshalAs(UnmanagedType.LPStr)] ref string xml, string tag, string value);
        [DllImport(Lib)] public static extern void _XML_AddInt([MarshalAs(UnmanagedType.LPStr)] ref string xml, string tag, int value);
        [DllImport(Lib)] public static extern bool _XML_ParseBinaryLong(string xml, string tag, IntPtr buf, int len);

        [DllImport(Lib)] public static extern int FK_LoadGeneralLogData(int h, int mark);
        [DllImport(Lib)] public static extern int FK_GetGeneralLogData(int h, ref int enroll, ref int verify, ref int inout, ref double date);
        [DllImport(Lib)] public static extern int FK_GetEnrollPhoto(int h, int enroll, IntPtr data, ref int size);
        [DllImport(Lib)] public static extern int FK_SetEnrollPhoto(int h, int enroll, IntPtr data, int size);
        [DllImport(Lib)] public static extern bool T_ConnectNet(string ip, int port);
        [DllImport(Lib)] public static extern int T_GetEnroll(int enroll, int idx, ref int priv, byte[] buf, int cap, ref int pwd);
        [DllImport(Lib)] public static extern bool T_PutEnroll(int enroll, int idx, int priv, byte[] buf, int len, int pwd);
        [DllImport(Lib)] public static extern int T_UserCount();
        [DllImport(Lib)] public static extern bool T_GetUser(int i, ref int enroll, [MarshalAs(UnmanagedType.LPStr)] ref string name, [MarshalAs(UnmanagedType.LPStr)] ref string card, [MarshalAs(UnmanagedType.LPStr)] ref string pwd, ref int priv, ref int en);
        [DllImport(Lib)] public static extern bool T_SetUser(int enroll, string name, string card, string pwd, int priv, int en);

        // A record's bytes (at most cap), or null when the terminal has none.
        public static byte[] GetEnroll(int enroll, int idx, ref int priv, ref int pwd, int cap = 1 << 20)
        {
            var buf = new byte[cap];
            int n = T_GetEnroll(enroll, idx, ref priv, buf, cap, ref pwd);
            if (n < 0) return null;
            Array.Resize(ref buf, Math.Min(n, cap));
            return buf;
        }

        // The bytes of a template handed over as an array (of any element type) or wrapped in a
        // VariantWrapper, trailing zeros dropped.
        public static byte[] Bytes(object data)
        {
            var wrapper = data as VariantWrapper;
            var array = (wrapper != null ? wrapper.WrappedObject : data) as Array;
            if (array == null) return new byte[0];
            var bytes = new byte[Buffer.ByteLength(array)];
            Buffer.BlockCopy(array, 0, bytes, 0, bytes.Length);
            int n = bytes.Length;
            while (n > 0 && bytes[n - 1] == 0) n--;
            Array.Resize(ref bytes, n);
            return bytes;
        }
    }
}
