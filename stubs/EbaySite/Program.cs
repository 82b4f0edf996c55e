// Stand-in for the web sites the program reads, which can't be had here: eBay's item pages, item
// pictures, search and seller listings, and the program's home site (newest version, licence check).
// Run it as `mono EbaySite.exe PORT [listings.xml]` and point the program at it with
// http_proxy=http://127.0.0.1:PORT, so the addresses in the program stay as they are.
using System;
using System.Drawing;
using System.Drawing.Imaging;
using System.Globalization;
using System.IO;
using System.Linq;
using System.Net;
using System.Net.Sockets;
using System.Text;
using System.Threading;
using System.Xml.Linq;

namespace EbaySite
{
    public static class Program
    {
        private const string ItemPage = "http://cgi.ebay.com/ws/eBayISAPI.dll?ViewItem&item=";
        private static string _DataFile;

        public static void Main(string[] args)
        {
            _DataFile = args.Length > 1 ? args[1] : Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "listings.xml");
            var listener = new TcpListener(IPAddress.Loopback, int.Parse(args[0]));
            listener.Start();
            Console.WriteLine("Stand-in site listening on 127.0.0.1:" + args[0]);
            while (true)
            {
                var client = listener.AcceptTcpClient();
                ThreadPool.QueueUserWorkItem(delegate { Serve(client); });
            }
        }

        /// <summary>
        /// Answers one request: the request line carries the full address when the site is used
        /// as a proxy, and a path with a Host header otherwise.
        /// </summary>
        private static void Serve(TcpClient client)
        {
            using (client)
            {
                try
                {
                    var stream = client.GetStream();
                    var reader = new StreamReader(stream, Encoding.ASCII);
                    // Only the request line and the headers are read. The method and any body are
                    // ignored, so a POST is answered like a GET, and a HEAD request still gets the
                    // full body, unlike HTTP, where a HEAD answer has none.
                    string[] request = reader.ReadLine().Split(' ');
                    string host = null, line;
                    while (!string.IsNullOrEmpty(line = reader.ReadLine()))
                        if (line.StartsWith("Host:", StringComparison.OrdinalIgnoreCase))
                            host = line.Substring(5).Trim();
                    var address = request[1].StartsWith("http") ? new Uri(request[1]) : new Uri("http://" + host + request[1]);
                    string type;
                    byte[] body = Answer(address, out type);
                    // Every answer is HTTP/1.0 with Connection: close, so each connection carries
                    // exactly one request. A real server can keep the connection open for more.
                    var head = Encoding.ASCII.GetBytes("HTTP/1.0 " + (body == null ? "404 Not Found" : "200 OK") + "\r\nContent-Type: " + type + "\r\nContent-Length: " + (body == null ? 0 : body.Length) + "\r\nConnection: close\r\n\r\n");
                    stream.Write(head, 0, head.Length);
                    if (body != null)
                        stream.Write(body, 0, body.Length);
                }
                catch (Exception ex)
                {
                    Console.WriteLine(ex.Message);
                }
            }
        }

        public static byte[] Answer(Uri address, out string type)
        {
            type = "text/html; charset=utf-8";
            string query = Uri.UnescapeDataString(address.Query);
            var data = XDocument.Load(_DataFile).Root;
            var items = data.Elements("item");
            if (address.Host.StartsWith("www.watcher-home"))
            {
                type = "text/plain; charset=utf-8";
                if (address.AbsolutePath.EndsWith("version.aspx"))
                    return Encoding.UTF8.GetBytes((string)data.Attribute("version"));
                if (address.AbsolutePath.EndsWith("validate.aspx"))
                    return Encoding.UTF8.GetBytes("The license key is not valid.");
                return Encoding.UTF8.GetBytes("eBay Item Watcher home page");
            }
            // Every address ending in .png, on any host, gets the same plain 72 by 72 square of
            // one colour. A real picture host returns the picture that was asked for.
            if (address.AbsolutePath.EndsWith(".png"))
            {
                type = "image/png";
                return Picture();
            }
            string value;
            if ((value = Parameter(query, "ViewItem&item=")) != null)
            {
                var item = items.FirstOrDefault(i => (string)i.Attribute("number") == value);
                return Encoding.UTF8.GetBytes(item == null ? "<html><body>This item could not be found.</body></html>" : Page(item));
            }
            if ((value = Parameter(query, "satitle=")) != null)
                return List(items.Where(i => ((string)i.Attribute("title")).IndexOf(value, StringComparison.OrdinalIgnoreCase) >= 0));
            if ((value = Parameter(query, "userid=")) != null)
                return List(items.Where(i => string.Equals((string)i.Attribute("seller"), value, StringComparison.OrdinalIgnoreCase)));
            return null;
        }

        private static string Parameter(string query, string name)
        {
            int start = query.IndexOf(name, StringComparison.Ordinal);
            if (start < 0)
                return null;
            start += name.Length;
            int end = query.IndexOf('&', start);
            return end < 0 ? query.Substring(start) : query.Substring(start, end - start);
        }

        /// <summary>
        /// The item page: each field inside the markers of the TextQualifiers in settings.xml.
        /// </summary>
        private static string Page(XElement item)
        {
            var start = DateTime.Parse((string)item.Attribute("start"), CultureInfo.InvariantCulture);
            var end = DateTime.Parse((string)item.Attribute("end"), CultureInfo.InvariantCulture);
            var left = end - DateTime.Now;
            string timeLeft = left <= TimeSpan.Zero ? "Ended" : left.TotalHours >= 1 ? string.Format("{0}d {1:00}h {2:00}m", left.Days, left.Hours, left.Minutes) : string.Format("{0} mins {1} secs", left.Minutes, left.Seconds);
            string number = (string)item.Attribute("number");
            var fields = new[]
            {
                "title", (string)item.Attribute("title"), "itemnumber", number, "price", (string)item.Attribute("price"),
                "postage", (string)item.Attribute("postage"), "postto", (string)item.Attribute("postto"),
                "location", (string)item.Attribute("location"), "quantity", (string)item.Attribute("quantity"),
                "buyitnow", (string)item.Attribute("buyitnow"), "bidder", (string)item.Attribute("bidder"),
                "seller", (string)item.Attribute("seller"), "timeleft", timeLeft,
                "endtime", end.ToString("dd-MMM-yy HH:mm:ss", CultureInfo.InvariantCulture),
                "starttime", start.ToString("dd-MMM-yy HH:mm:ss", CultureInfo.InvariantCulture),
                "startbid", (string)item.Attribute("startprice"), "bids", (string)item.Attribute("bids"),
                "duration", Math.Round((end - start).TotalDays) + " days", "image", "http://pics.ebay.com/item/" + number + ".png"
            };
            var page = new StringBuilder("<html>\n<head><title>eBay item " + number + "</title></head>\n<body>\n<table>\n");
            for (int i = 0; i < fields.Length; i += 2)
                page.Append("<tr><td>" + fields[i] + "</td><td><span id=\"" + fields[i] + "\">" + fields[i + 1] + "</span></td></tr>\n");
            return page.Append("</table>\n</body>\n</html>\n").ToString();
        }

        private static byte[] List(System.Collections.Generic.IEnumerable<XElement> items)
        {
            var page = new StringBuilder("<html>\n<body>\n");
            foreach (var item in items)
                page.Append("<a href=\"" + ItemPage + (string)item.Attribute("number") + "\">" + (string)item.Attribute("title") + "</a><br>\n");
            return Encoding.UTF8.GetBytes(page.Append("</body>\n</html>\n").ToString());
        }

        private static byte[] Picture()
        {
            using (var picture = new Bitmap(72, 72))
            using (var stream = new MemoryStream())
            {
                using (var g = Graphics.FromImage(picture))
                    g.Clear(Color.SteelBlue);
                picture.Save(stream, ImageFormat.Png);
                return stream.ToArray();
            }
        }
    }
}
