// Stand-in for the RealSvrOcxTcp ActiveX control: the server FK terminals push real-time logs
// to. A plain control that listens on $DALRABEX_RTSVR_PORT (default 7006) once created and
// raises its events from the lines a terminal sends (format: stubs/Terminals/README.md).
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Globalization;
using System.IO;
using System.Net;
using System.Net.Sockets;
using System.Threading;
using System.Windows.Forms;

namespace AxRealSvrOcxTcpLib
{
    public class _DRealSvrOcxTcpEvents_OnReceiveGLogDataExtendEvent
    {
        public int anDeviceID, anSEnrollNumber, anVerifyMode, anInOutMode;
        public DateTime anLogDate;
    }

    public class _DRealSvrOcxTcpEvents_OnReceiveGLogTextAndImageEvent
    {
        public string astrLogText, astrLogImage, astrClientIP;
        public int anClientPort;
    }

    public class _DRealSvrOcxTcpEvents_OnReceiveGLogTextOnDoorOpenEvent
    {
        public string astrLogText, astrLogImage, astrClientIP;
        public int anClientPort;
    }

    public delegate void _DRealSvrOcxTcpEvents_OnReceiveGLogDataExtendEventHandler(object sender, _DRealSvrOcxTcpEvents_OnReceiveGLogDataExtendEvent e);
    public delegate void _DRealSvrOcxTcpEvents_OnReceiveGLogTextAndImageEventHandler(object sender, _DRealSvrOcxTcpEvents_OnReceiveGLogTextAndImageEvent e);
    public delegate void _DRealSvrOcxTcpEvents_OnReceiveGLogTextOnDoorOpenEventHandler(object sender, _DRealSvrOcxTcpEvents_OnReceiveGLogTextOnDoorOpenEvent e);

    public class AxRealSvrOcxTcp : Control, ISupportInitialize
    {
        public event _DRealSvrOcxTcpEvents_OnReceiveGLogDataExtendEventHandler OnReceiveGLogDataExtend;
        public event _DRealSvrOcxTcpEvents_OnReceiveGLogTextAndImageEventHandler OnReceiveGLogTextAndImage;
        public event _DRealSvrOcxTcpEvents_OnReceiveGLogTextOnDoorOpenEventHandler OnReceiveGLogTextOnDoorOpen;

        [Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public AxHost.State OcxState { get; set; }

        TcpListener listener;
        SynchronizationContext context;
        readonly Dictionary<string, StreamWriter> clients = new Dictionary<string, StreamWriter>();

        public void BeginInit() { }

        public void EndInit()
        {
            context = SynchronizationContext.Current;
            int port;
            if (!int.TryParse(Environment.GetEnvironmentVariable("DALRABEX_RTSVR_PORT"), out port)) port = 7006;
            try
            {
                listener = new TcpListener(IPAddress.Any, port);
                listener.Start();
                new Thread(Accept) { IsBackground = true }.Start();
            }
            catch (SocketException) { listener = null; }
        }

        void Accept()
        {
            try
            {
                while (true)
                {
                    TcpClient client = listener.AcceptTcpClient();
                    new Thread(() => Serve(client)) { IsBackground = true }.Start();
                }
            }
            catch (Exception) { }
        }

        void Serve(TcpClient client)
        {
            var end = (IPEndPoint)client.Client.RemoteEndPoint;
            string ip = end.Address.ToString(), key = ip + ":" + end.Port;
            using (client)
            using (var reader = new StreamReader(client.GetStream()))
            using (var writer = new StreamWriter(client.GetStream()) { AutoFlush = true, NewLine = "\n" })
            {
                lock (clients) clients[key] = writer;
                try
                {
                    string line;
                    while ((line = reader.ReadLine()) != null)
                    {
                        string[] f = line.Split('\t');
                        if (f[0] == "GLOG" && f.Length >= 6)
                            Raise(() => OnReceiveGLogDataExtend?.Invoke(this, new _DRealSvrOcxTcpEvents_OnReceiveGLogDataExtendEvent
                            {
                                anDeviceID = int.Parse(f[1]), anSEnrollNumber = int.Parse(f[2]), anVerifyMode = int.Parse(f[3]), anInOutMode = int.Parse(f[4]),
                                anLogDate = DateTime.ParseExact(f[5], "yyyy-MM-dd HH:mm:ss", CultureInfo.InvariantCulture)
                            }));
                        else if (f[0] == "TEXT" && f.Length >= 2)
                            Raise(() => OnReceiveGLogTextAndImage?.Invoke(this, new _DRealSvrOcxTcpEvents_OnReceiveGLogTextAndImageEvent
                            { astrLogText = f[1], astrLogImage = f.Length > 2 ? f[2] : "", astrClientIP = ip, anClientPort = end.Port }));
                        else if (f[0] == "DOOR" && f.Length >= 2)
                            Raise(() => OnReceiveGLogTextOnDoorOpen?.Invoke(this, new _DRealSvrOcxTcpEvents_OnReceiveGLogTextOnDoorOpenEvent
                            { astrLogText = f[1], astrLogImage = f.Length > 2 ? f[2] : "", astrClientIP = ip, anClientPort = end.Port }));
                    }
                }
                catch (Exception) { }
                lock (clients) clients.Remove(key);
            }
        }

        // Events run on the thread that created the control, as the ActiveX control raised them.
        void Raise(Action raise)
        {
            if (context != null) context.Post(_ => raise(), null); else raise();
        }

        public void SendResponse(string astrClientIP, int anClientPort, string astrResponse) { Send(astrClientIP, anClientPort, astrResponse); }

        public void SendRtLogResponseV3(string astrClientIP, int anClientPort, string astrResponse) { Send(astrClientIP, anClientPort, astrResponse); }

        void Send(string ip, int port, string text)
        {
            StreamWriter writer;
            lock (clients) clients.TryGetValue(ip + ":" + port, out writer);
            try { writer?.WriteLine(text); } catch (IOException) { }
        }

        protected override void Dispose(bool disposing)
        {
            if (disposing && listener != null) { listener.Stop(); listener = null; }
            base.Dispose(disposing);
        }
    }
}
