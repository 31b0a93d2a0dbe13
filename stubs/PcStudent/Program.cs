// A stand-in PC student, in place of the student program of the lab's PCs that the real CommunicationPlatform
// serves. It connects to the stand-in server (stubs/CommunicationPlatform) on 127.0.0.1, port
// LAB100_PC_SERVER_PORT (default 47100), waiting until the teacher program has started it, and prints
// every call that the teacher program makes on it. It only prints: it opens, plays and launches nothing;
// asked for a thumbnail, it sends a picture of the screen (X display) it runs on.
//
//   mono PcStudent.exe [id [name [unique-id]]]
//     id         seat number as the teacher program counts it (first seat = 1; default 1)
//     name       student's name (default "PC student <id>")
//     unique-id  the computer's ID, which tells a reconnect from another computer (default: id)
//   Commands on standard input:
//     id N              move to seat N
//     msg KEY: TEXT     write TEXT to the partner KEY ("Teacher", "Session 1", "Student 3", ...)
//     partners          ask whom this student may write to
//     quit              leave
using System;
using System.Drawing;
using System.Drawing.Imaging;
using System.IO;
using System.Net;
using System.Net.Sockets;
using System.Text;
using System.Threading;
using System.Windows.Forms;
using CommunicationPlatform;

namespace PcStudent
{
    internal static class Program
    {
        private static StreamWriter writer;

        private static int Main(string[] args)
        {
            int id = args.Length > 0 ? int.Parse(args[0]) : 1;
            string name = args.Length > 1 ? args[1] : "PC student " + id;
            long uniqueId = args.Length > 2 ? long.Parse(args[2]) : id;

            TcpClient tcp = Connect();
            var encoding = new UTF8Encoding(false);
            var reader = new StreamReader(tcp.GetStream(), encoding);
            writer = new StreamWriter(tcp.GetStream(), encoding) { NewLine = "\n", AutoFlush = true };
            Send("HELLO", id.ToString(), uniqueId.ToString(), name);
            Console.WriteLine("Connected as " + name + ", seat " + id);

            new Thread(ReadCommands) { IsBackground = true }.Start();

            string line;
            try
            {
                while ((line = reader.ReadLine()) != null)
                {
                    string[] f = Wire.Split(line);
                    if (f[0] == "CLASSROOM")
                    {
                        Console.WriteLine("Joined classroom " + f[1]);
                    }
                    else if (f[0] == "PARTNERS")
                    {
                        Console.WriteLine("May write to:");
                        for (int i = 1; i + 1 < f.Length; i += 2) Console.WriteLine("  " + f[i] + ": " + f[i + 1]);
                    }
                    else
                    {
                        Console.WriteLine("<- " + f[0] + "(" + string.Join(", ", f, 1, f.Length - 1) + ")");
                        if (f[0] == "GetThumbnail") Send("THUMBNAIL", Thumbnail(int.Parse(f[1]), int.Parse(f[2])));
                    }
                }
            }
            catch (IOException)
            {
            }
            Console.WriteLine("The teacher's server closed the connection.");
            return 0;
        }

        private static TcpClient Connect()
        {
            bool told = false;
            while (true)
            {
                var tcp = new TcpClient();
                try
                {
                    tcp.Connect(IPAddress.Loopback, Wire.Port);
                    return tcp;
                }
                catch (SocketException)
                {
                    tcp.Close();
                    if (!told) Console.WriteLine("Waiting for the teacher's server on 127.0.0.1:" + Wire.Port + " ...");
                    told = true;
                    Thread.Sleep(1000);
                }
            }
        }

        /// <summary>Standard input's commands; at its end the student stays connected.</summary>
        private static void ReadCommands()
        {
            string line;
            while ((line = Console.ReadLine()) != null)
            {
                line = line.Trim();
                int colon = line.IndexOf(':');
                if (line.StartsWith("id ")) Send("ID", line.Substring(3).Trim());
                else if (line.StartsWith("msg ") && colon > 0) Send("MSG", line.Substring(4, colon - 4).Trim(), line.Substring(colon + 1).Trim());
                else if (line == "partners") Send("PARTNERS");
                else if (line == "quit") Environment.Exit(0);
                else if (line.Length > 0) Console.WriteLine("Commands: id N | msg KEY: TEXT | partners | quit");
            }
        }

        /// <summary>This computer's screen scaled to width x height, a PNG in base64; "" when there is
        /// no screen to take.</summary>
        private static string Thumbnail(int width, int height)
        {
            try
            {
                Rectangle bounds = Screen.PrimaryScreen.Bounds;
                using (var screen = new Bitmap(bounds.Width, bounds.Height))
                using (var ms = new MemoryStream())
                {
                    using (Graphics g = Graphics.FromImage(screen)) g.CopyFromScreen(bounds.Location, Point.Empty, bounds.Size);
                    using (var small = new Bitmap(screen, width, height)) small.Save(ms, ImageFormat.Png);
                    return Convert.ToBase64String(ms.ToArray());
                }
            }
            catch (Exception ex)
            {
                Console.WriteLine("No picture of the screen: " + ex.Message);
                return "";
            }
        }

        private static void Send(params string[] fields)
        {
            lock (writer) writer.WriteLine(Wire.Join(fields));
        }
    }
}
