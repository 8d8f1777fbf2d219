// Stand-in for the product's web servers (www.headlines.example, www.feeds.example, www.adserver.example,
// www.product.example, www.updates.example). Serves <root>/<host>/<path> for requests made to it as an
// HTTP proxy (absolute URL) or directly (Host header); 404 for what is missing.
// Usage: WebServer.exe PORT [ROOT]   (ROOT defaults to ../www beside the exe)
// A TcpListener on 127.0.0.1, not HttpListener: Mono's HttpListener answers "Invalid host" to proxy
// requests unless it listens on every address.
using System;
using System.IO;
using System.Net;
using System.Net.Sockets;
using System.Text;
using System.Threading.Tasks;

namespace WebServer
{
    internal static class Program
    {
        private static void Main(string[] args)
        {
            int port = int.Parse(args[0]);
            string root = Path.GetFullPath(args.Length > 1
                ? args[1]
                : Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", "www"));
            var listener = new TcpListener(IPAddress.Loopback, port);
            listener.Start();
            // Port 0 takes a free one; the line says which.
            Console.WriteLine("listening on 127.0.0.1:" + ((IPEndPoint)listener.LocalEndpoint).Port);
            while (true)
            {
                TcpClient client = listener.AcceptTcpClient();
                Task.Run(() => Serve(client, root));
            }
        }

        private static void Serve(TcpClient client, string root)
        {
            using (client)
            using (NetworkStream stream = client.GetStream())
            {
                var reader = new StreamReader(stream, Encoding.ASCII);
                string[] request = (reader.ReadLine() ?? "").Split(' ');
                string host = "";
                string line;
                while (!string.IsNullOrEmpty(line = reader.ReadLine()))
                {
                    if (line.StartsWith("Host:", StringComparison.OrdinalIgnoreCase))
                    {
                        host = line.Substring(5).Trim();
                    }
                }
                if (request.Length < 2)
                {
                    return;
                }
                var url = new Uri(request[1].StartsWith("/") ? "http://" + host + request[1] : request[1]);
                string file = Path.GetFullPath(Path.Combine(root, url.Host.ToLowerInvariant(),
                    Uri.UnescapeDataString(url.AbsolutePath).TrimStart('/')));
                byte[] body = new byte[0];
                string status = "404 Not Found";
                string type = "text/plain";
                if (file.StartsWith(root + Path.DirectorySeparatorChar) && File.Exists(file))
                {
                    body = File.ReadAllBytes(file);
                    status = "200 OK";
                    type = ContentType(Path.GetExtension(file));
                }
                // Mono reuses a proxy's connection unless Proxy-Connection says close.
                byte[] head = Encoding.ASCII.GetBytes("HTTP/1.1 " + status + "\r\nContent-Type: " + type
                    + "\r\nContent-Length: " + body.Length + "\r\nConnection: close\r\nProxy-Connection: close\r\n\r\n");
                stream.Write(head, 0, head.Length);
                if (request[0] != "HEAD")
                {
                    stream.Write(body, 0, body.Length);
                }
                Console.WriteLine(status.Substring(0, 3) + " " + url);
            }
        }

        private static string ContentType(string extension)
        {
            switch (extension.ToLowerInvariant())
            {
                case "":
                case ".htm":
                case ".html":
                    return "text/html";
                case ".xml":
                case ".rss":
                    return "text/xml";
                case ".txt":
                case ".fmr":
                    return "text/plain";
                case ".ico":
                    return "image/x-icon";
                default:
                    return "application/octet-stream";
            }
        }
    }
}
