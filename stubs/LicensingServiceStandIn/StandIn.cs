// Stand-in for the catalogue and licensing SOAP service (ServiceReference.Service1): listens on 127.0.0.1 only and
// answers every operation with its empty response (no licence, no data, never a grant). Clients reach it as an HTTP proxy.
using System;
using System.IO;
using System.Net;
using System.Net.Sockets;
using System.Text;
using System.Threading;
using System.Xml;

namespace LicensingServiceStandIn
{
    public class StandIn
    {
        readonly TcpListener listener;
        int answered;

        public StandIn(int port)
        {
            listener = new TcpListener(IPAddress.Loopback, port);
            listener.Start();
            new Thread(Accept) { IsBackground = true }.Start();
        }

        public int Port => ((IPEndPoint)listener.LocalEndpoint).Port;

        // Operations answered so far.
        public int Answered => answered;

        public void Stop() => listener.Stop();

        static void Main(string[] args)
        {
            var standIn = new StandIn(args.Length > 0 ? int.Parse(args[0]) : 8731);
            Console.WriteLine("Licensing service stand-in on 127.0.0.1:" + standIn.Port + " (use it as http_proxy)");
            Thread.Sleep(Timeout.Infinite);
        }

        void Accept()
        {
            try
            {
                while (true)
                {
                    var client = listener.AcceptTcpClient();
                    new Thread(() => Serve(client)) { IsBackground = true }.Start();
                }
            }
            catch (SocketException) { }
            catch (ObjectDisposedException) { }
        }

        // One request per connection. The request line may carry an absolute URL (proxy form); only the body matters.
        void Serve(TcpClient client)
        {
            using (client)
            using (var stream = client.GetStream())
            {
                int length = 0;
                string line;
                while ((line = ReadLine(stream)) != "")
                {
                    if (line == null) return;
                    int colon = line.IndexOf(':');
                    if (colon < 0) continue;
                    string name = line.Substring(0, colon).Trim(), value = line.Substring(colon + 1).Trim();
                    if (name.Equals("Content-Length", StringComparison.OrdinalIgnoreCase)) length = int.Parse(value);
                    if (name.Equals("Expect", StringComparison.OrdinalIgnoreCase)) Write(stream, "HTTP/1.1 100 Continue\r\n\r\n");
                }
                var body = new byte[length];
                for (int read = 0, n; read < length; read += n)
                    if ((n = stream.Read(body, read, length - read)) == 0) return;

                string reply;
                try { reply = EmptyResponse(body); }
                catch (XmlException) { reply = null; }
                if (reply == null)
                    Write(stream, "HTTP/1.1 400 Bad Request\r\nContent-Length: 0\r\nConnection: close\r\n\r\n");
                else
                {
                    Interlocked.Increment(ref answered);
                    Write(stream, "HTTP/1.1 200 OK\r\nContent-Type: text/xml; charset=utf-8\r\nContent-Length: " + Encoding.UTF8.GetByteCount(reply)
                        + "\r\nConnection: close\r\n\r\n" + reply);
                }
            }
        }

        // The operation's response element (request element name + "Response", same namespace), empty: no Result.
        static string EmptyResponse(byte[] body)
        {
            var doc = new XmlDocument();
            doc.Load(new MemoryStream(body));
            var envelope = doc.DocumentElement;
            XmlElement request = null;
            foreach (XmlNode part in envelope.ChildNodes)
                if (part is XmlElement && part.LocalName == "Body")
                    foreach (XmlNode op in part.ChildNodes)
                        if (op is XmlElement) { request = (XmlElement)op; break; }
            if (request == null) return null;
            return "<?xml version=\"1.0\" encoding=\"utf-8\"?><soap:Envelope xmlns:soap=\"" + envelope.NamespaceURI + "\"><soap:Body><"
                + request.LocalName + "Response xmlns=\"" + request.NamespaceURI + "\" /></soap:Body></soap:Envelope>";
        }

        static string ReadLine(Stream stream)
        {
            var line = new StringBuilder();
            int b;
            while ((b = stream.ReadByte()) != '\n')
            {
                if (b < 0) return null;
                if (b != '\r') line.Append((char)b);
            }
            return line.ToString();
        }

        static void Write(Stream stream, string text)
        {
            var bytes = Encoding.UTF8.GetBytes(text);
            stream.Write(bytes, 0, bytes.Length);
        }
    }
}
