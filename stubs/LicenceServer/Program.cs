// Stand-in for the vendor's licence server: the SQL Server holding database Product_Lic that
// frmRegistration, frmUpdateLic and the release check reach through LicServer.ini
// ("server^port^user^password"). It answers the TDS pre-login and then refuses every login, so
// no serial is verified, activated, renewed or released through it. Started as
//   dotnet LicenceServer.dll --port 14331
using System.Buffers.Binary;
using System.Net;
using System.Net.Sockets;
using System.Text;

static class LicenceServer
{
    static void Main(string[] args)
    {
        int port = 14331;
        for (int i = 0; i < args.Length; i++)
            if (args[i] == "--port") port = int.Parse(args[++i]);
        var listener = new TcpListener(IPAddress.Loopback, port);
        listener.Start();
        Console.WriteLine($"Licence server stand-in refusing every login on 127.0.0.1:{port}");
        while (true)
        {
            var client = listener.AcceptTcpClient();
            new Thread(() => Refuse(client)) { IsBackground = true }.Start();
        }
    }

    static void Refuse(TcpClient client)
    {
        try
        {
            using var net = client.GetStream();
            if (Read(net) != 0x12) return;                 // PRELOGIN
            // VERSION, ENCRYPTION = not supported; then the terminator.
            Send(net, new byte[] { 0, 0, 11, 0, 6, 1, 0, 17, 0, 1, 0xFF, 15, 0, 0x07, 0xD0, 0, 0, 2 });
            if (Read(net) != 0x10) return;                 // LOGIN7
            var msg = Encoding.Unicode.GetBytes("Login failed: the licence server refuses this request.");
            var server = Encoding.Unicode.GetBytes("LICENCE");
            var body = new MemoryStream();
            body.WriteByte(0xAA);                          // ERROR token
            var err = new MemoryStream();
            err.Write(BitConverter.GetBytes(18456));       // number
            err.WriteByte(1); err.WriteByte(14);           // state, class
            err.Write(BitConverter.GetBytes((ushort)(msg.Length / 2))); err.Write(msg);
            err.WriteByte((byte)(server.Length / 2)); err.Write(server);
            err.WriteByte(0);                              // procedure
            err.Write(BitConverter.GetBytes(1));           // line
            body.Write(BitConverter.GetBytes((ushort)err.Length)); body.Write(err.ToArray());
            body.Write(new byte[] { 0xFD, 0x02, 0, 0, 0, 0, 0, 0, 0, 0, 0, 0, 0 }); // DONE, error
            Send(net, body.ToArray());
        }
        catch (IOException) { }
        finally { client.Close(); }
    }

    /// <summary>Reads one whole TDS message and returns its packet type (0 at end of stream).</summary>
    static byte Read(Stream net)
    {
        var hdr = new byte[8]; byte type = 0;
        do
        {
            if (!Full(net, hdr)) return 0;
            type = hdr[0];
            if (!Full(net, new byte[BinaryPrimitives.ReadUInt16BigEndian(hdr.AsSpan(2)) - 8])) return 0;
        } while ((hdr[1] & 1) == 0);
        return type;
    }

    static bool Full(Stream net, byte[] b)
    {
        for (int got = 0, k; got < b.Length; got += k)
            if ((k = net.Read(b, got, b.Length - got)) <= 0) return false;
        return true;
    }

    static void Send(Stream net, byte[] body)
    {
        var hdr = new byte[8] { 0x04, 0x01, 0, 0, 0, 0, 1, 0 };
        BinaryPrimitives.WriteUInt16BigEndian(hdr.AsSpan(2), (ushort)(body.Length + 8));
        net.Write(hdr); net.Write(body); net.Flush();
    }
}
