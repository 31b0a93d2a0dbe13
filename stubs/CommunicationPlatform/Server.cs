// Stand-in for CommunicationPlatform.Server, the server that the lab's PC students connect to. The real
// one commands other machines; this plain stand-in listens on 127.0.0.1 only (port: Wire.cs) and serves
// the stand-in PC student (stubs/PcStudent). As a real server does, it calls the teacher program's
// IServerControl when a student connects (HELLO), changes seat (ID), asks whom it may write to
// (PARTNERS), writes a message (MSG) or goes away, each from the thread that serves that student; and
// every call that the program makes on a student's IDataOutputCallback is sent to that student as one
// line (Wire.cs); GetThumbnail waits for the student's answer, a picture of its screen (THUMBNAIL).
using System;
using System.Collections.Generic;
using System.Drawing;
using System.IO;
using System.Linq;
using System.Net;
using System.Net.Sockets;
using System.Text;
using System.Threading;

namespace CommunicationPlatform
{
    public static class Server
    {
        private static readonly object sync = new object();
        private static readonly List<Connection> clients = new List<Connection>();
        private static TcpListener listener;
        private static IServerControl control;
        private static string classroom;

        public static LocalLogger Logger { get; set; }

        /// <summary>Starts serving the classroom's PC students, unless already serving. A port
        /// that cannot be opened is logged, not thrown.</summary>
        public static void Start(IServerControl serverControl, string classroomName)
        {
            lock (sync)
            {
                if (listener != null) return;
                var l = new TcpListener(IPAddress.Loopback, Wire.Port);
                try
                {
                    l.Start();
                }
                catch (SocketException ex)
                {
                    Log("PC student server: cannot listen on 127.0.0.1:" + Wire.Port + ": " + ex.Message);
                    return;
                }
                listener = l;
                control = serverControl;
                classroom = classroomName;
                new Thread(() => Accept(l)) { IsBackground = true, Name = "PC student server" }.Start();
            }
            Log("PC student server: classroom " + classroomName + " on 127.0.0.1:" + Wire.Port);
        }

        /// <summary>Stops serving and drops every student without calling the program back.</summary>
        public static void Stop()
        {
            Connection[] dropped;
            lock (sync)
            {
                if (listener == null) return;
                listener.Stop();
                listener = null;
                dropped = clients.ToArray();
                clients.Clear();
            }
            foreach (Connection c in dropped) c.Close();
            Log("PC student server stopped");
        }

        internal static void Log(string str)
        {
            LocalLogger logger = Logger;
            if (logger != null) logger.Log(str);
        }

        private static void Accept(TcpListener l)
        {
            while (true)
            {
                TcpClient tcp;
                try
                {
                    tcp = l.AcceptTcpClient();
                }
                catch (Exception ex) when (ex is SocketException || ex is ObjectDisposedException || ex is InvalidOperationException)
                {
                    return; // stopped
                }
                new Thread(() => Serve(l, tcp)) { IsBackground = true, Name = "PC student" }.Start();
            }
        }

        private static void Serve(TcpListener l, TcpClient tcp)
        {
            var conn = new Connection(tcp);
            ClientEntry entry = null;
            IServerControl ctl = null;
            try
            {
                string line;
                while ((line = conn.Reader.ReadLine()) != null)
                {
                    string[] f = Wire.Split(line);
                    try
                    {
                        if (entry == null)
                        {
                            if (f[0] != "HELLO") continue;
                            conn.Id = int.Parse(f[1]);
                            conn.UniqueId = long.Parse(f[2]);
                            conn.Name = f[3];
                            lock (sync)
                            {
                                if (listener != l) break; // stopped meanwhile
                                clients.Add(conn);
                                ctl = control;
                                conn.Send("CLASSROOM", classroom);
                            }
                            entry = new ClientEntry { callback = conn, my_ip = ((IPEndPoint)tcp.Client.RemoteEndPoint).Address.ToString(), unique_id = conn.UniqueId };
                            Log("PC student connected: " + conn.Name + ", ID " + conn.Id);
                            ctl.ClientConnected(entry);
                        }
                        else if (f[0] == "ID")
                        {
                            conn.Id = int.Parse(f[1]);
                            ctl.IDChanged(conn, conn.Id);
                        }
                        else if (f[0] == "MSG")
                        {
                            ctl.SendMessageTo(conn.Id, f[1], f[2]);
                        }
                        else if (f[0] == "THUMBNAIL")
                        {
                            conn.Answer(f.Length > 1 ? f[1] : "");
                        }
                        else if (f[0] == "PARTNERS")
                        {
                            var reply = new List<string> { "PARTNERS" };
                            foreach (MessagingPartner p in ctl.ListAllowedMessagingPartners(conn.Id) ?? new List<MessagingPartner>())
                            {
                                reply.Add(p.Key);
                                reply.Add(p.Name);
                            }
                            conn.Send(reply.ToArray());
                        }
                        else
                        {
                            Log("PC student " + conn.Name + ": unknown line " + line);
                        }
                    }
                    catch (Exception ex) when (!(ex is IOException))
                    {
                        Log("PC student " + conn.Name + ": " + f[0] + " failed: " + ex.Message);
                    }
                }
            }
            catch (Exception ex) when (ex is IOException || ex is ObjectDisposedException)
            {
                // the student or Stop closed the connection
            }
            bool connected;
            lock (sync) connected = clients.Remove(conn);
            conn.Close();
            if (connected)
            {
                Log("PC student disconnected: " + conn.Name);
                ctl.ClientDisconnected(entry);
            }
        }

        /// <summary>The server's side of one PC student. The ID and name are the last that either
        /// side set; every command is sent to the student.</summary>
        private sealed class Connection : IDataOutputCallback
        {
            private readonly TcpClient tcp;
            private readonly StreamWriter writer;
            internal readonly StreamReader Reader;
            internal volatile int Id;
            internal volatile string Name = "";
            internal long UniqueId;

            internal Connection(TcpClient tcp)
            {
                this.tcp = tcp;
                var encoding = new UTF8Encoding(false);
                Reader = new StreamReader(tcp.GetStream(), encoding);
                writer = new StreamWriter(tcp.GetStream(), encoding) { NewLine = "\n", AutoFlush = true };
            }

            internal void Send(params string[] fields)
            {
                lock (writer)
                {
                    try
                    {
                        writer.WriteLine(Wire.Join(fields));
                    }
                    catch (Exception ex) when (ex is IOException || ex is ObjectDisposedException)
                    {
                        Log("PC student " + Name + ": " + fields[0] + " not sent: " + ex.Message);
                    }
                }
            }

            internal void Close()
            {
                tcp.Close();
            }

            public int GetID() { return Id; }
            public string GetName() { return Name; }
            public long GetUniqueID() { return UniqueId; }

            private readonly object thumbnailSync = new object();
            private string thumbnail;

            internal void Answer(string png)
            {
                lock (thumbnailSync)
                {
                    thumbnail = png;
                    Monitor.PulseAll(thumbnailSync);
                }
            }

            /// <summary>The student's screen of the asked size, as the student sends it (a PNG in
            /// base64); a student that sends none within 5 seconds fails the call.</summary>
            public Bitmap GetThumbnail(int width, int height)
            {
                lock (thumbnailSync)
                {
                    thumbnail = null;
                    Send("GetThumbnail", width.ToString(), height.ToString());
                    if (thumbnail == null) Monitor.Wait(thumbnailSync, 5000);
                    if (string.IsNullOrEmpty(thumbnail)) throw new IOException("PC student " + Name + " sent no picture of its screen");
                    using (var ms = new MemoryStream(Convert.FromBase64String(thumbnail)))
                    using (Image image = Image.FromStream(ms))
                        return new Bitmap(image);
                }
            }

            public void SetID(int id) { Id = id; Send("SetID", id.ToString()); }
            public void SetName(string name) { Name = name; Send("SetName", name); }
            public void SetSession(int sessionId) { Send("SetSession", sessionId.ToString()); }
            public void SetMediaLibrary(string path) { Send("SetMediaLibrary", path); }
            public void SendMessage(string message, bool showInstantly) { Send("SendMessage", message, showInstantly.ToString()); }
            public void LaunchFile(string fileName, string path) { Send("LaunchFile", fileName, path); }
            public void OpenMediaFile(string path) { Send("OpenMediaFile", path); }
            public void ClearMedia() { Send("ClearMedia"); }
            public void Play() { Send("Play"); }
            public void Pause() { Send("Pause"); }
            public void Stop() { Send("Stop"); }

            public void StartScreenReceiving(string multicastAddress, string studentAddress, int port, Dictionary<short, string> properties)
            {
                string props = properties == null ? "" : string.Join(",", properties.Select(p => p.Key + "=" + p.Value));
                Send("StartScreenReceiving", multicastAddress, studentAddress, port.ToString(), props);
            }
        }
    }
}
