/*
 * Runs a hidden Windows Forms form whose only visible part is a tray icon showing whether the
 * remote unit at MSUIP is reachable, with menu commands that act on that unit over SSH. The
 * constructor reads the address and language from configuration files, builds the menu and starts
 * a BackgroundWorker. The worker loops, pinging the address and checking a network share, keeps
 * the result in tila and passes icon and tooltip changes through OnUiThread. The refresh flag, set
 * from the menu, cuts the worker's waits short. The reboot, shutdown and update handlers try the
 * root account first and fall back to the msu account with sudo, all through connectSSH.
 */
using System;
using System.Runtime.InteropServices;
using System.ComponentModel;
using System.Drawing;
using System.Data;
using System.Windows.Forms;
using System.Net.Sockets;
using Renci.SshNet;
using System.Net.NetworkInformation;
using System.IO;
using System.Text;
using System.Diagnostics;


namespace Watch2
{
    class Watch2 : Form
    {
        /// <summary>
        /// Used by bringToFront to raise another process's main window.
        /// </summary>
        [DllImport("USER32.DLL")]
        public static extern bool SetForegroundWindow(IntPtr hWnd);

        /// <summary>
        /// Default address, replaced in the constructor by the configured value when it can be
        /// read.
        /// </summary>
        string MSUIP = "172.24.1.2";
        /// <summary>
        /// Checked against STR.kieli_idt. It falls back to 1, the English entry, when the value is
        /// unreadable or unknown.
        /// </summary>
        int LangID = 1;
        /// <summary>
        /// 0 after a failed check and 1 after a successful one. The worker compares it with the new
        /// result so that a balloon shows only on a change of state.
        /// </summary>
        int tila = 0;
        
        bool loop = true;
        /// <summary>
        /// Set on the UI thread by OnRefresh. The worker polls it every 100 ms to end a wait early,
        /// then clears it.
        /// </summary>
        bool refresh = false;

        System.ComponentModel.BackgroundWorker backgroundWorker1 = new System.ComponentModel.BackgroundWorker();

        private NotifyIcon trayIcon;
        private System.ComponentModel.IContainer components;
        private ContextMenu trayMenu;

		/// <summary>
		/// Windows Forms and dialogs such as OpenFileDialog need a single-threaded apartment.
		/// </summary>
		[STAThread]
		public static void Main()
		{
			Application.Run(new Watch2());
		}

        public Watch2() 
        {   
            try
            {
                IniFile _ini;

                _ini = new IniFile(System.Environment.GetFolderPath(Environment.SpecialFolder.CommonDocuments) + "\\PRIDELIO\\Lab100\\Lab100.ecf");

                try {
                    // If this read throws, the default address is kept.
                    MSUIP = _ini.Read("Tcpip", "MSU");
                }
                catch {
                    MSUIP = "172.24.1.2";
                }

                _ini = new IniFile(System.Environment.GetFolderPath(Environment.SpecialFolder.CommonDocuments) + "\\PRIDELIO\\Lab100\\Properties.ecf");

                try {
                    // int.Parse throws on a missing or non-numeric value, and the catch turns that
                    // into ID 1.
                    LangID = int.Parse(_ini.Read("DefaultLanguage", "Lab\\Lab100\\Settings"));
                }
                catch {
                    LangID = 1;
                }

                bool kieli_ok = false;
                
                // LangID is checked first because an unknown ID would leave STR.STRINGS null, and
                // the menu lookups below would then throw.
                foreach(int i in STR.kieli_idt) {
                   if(i == LangID) {
                        kieli_ok = true;
                   }     
                }
                
                if(!kieli_ok)  {
                    LangID = 1; 
                }
                
                // Must run before any STR.STRINGS lookup below.
                STR.SelectLanguageByID(LangID);

            trayMenu = new ContextMenu();
            
                trayMenu.MenuItems.Add(STR.STRINGS[STR.REFRESH], new EventHandler(OnRefresh));

            trayMenu.MenuItems.Add(STR.STRINGS[STR.REBOOT], new EventHandler(OnReboot));
            trayMenu.MenuItems.Add(STR.STRINGS[STR.SHUTDOWN], new EventHandler(OnHalt));

                // Unlike the other entries, this label is fixed English text and does not come
                // from the language table.
                trayMenu.MenuItems.Add("Update MSU", new EventHandler(OnUpdateMSU));

                trayMenu.MenuItems.Add(STR.STRINGS[STR.EXIT], new EventHandler(OnExit));

            trayIcon = new NotifyIcon();
                trayIcon.Text = STR.STRINGS[STR.NOT_CONNECTED];
                // Icon2 marks the not-connected state and Icon1 the connected one, as throughout
                // this class.
                trayIcon.Icon = new Icon(global::Watch2.Properties.Resources.Icon2, 40, 40);

            trayIcon.ContextMenu = trayMenu;

			trayIcon.Visible = true;

            trayIcon.MouseDoubleClick += new MouseEventHandler(trayIcon_MouseDoubleClick);

            backgroundWorker1.DoWork += new System.ComponentModel.DoWorkEventHandler(backgroundWorker1_DoWork);
            // Started only after trayIcon exists, because the worker writes to it at once.
            backgroundWorker1.RunWorkerAsync();
            
            }
            catch {
            // Any failure during setup closes the form.
            Close();    
            }
        }

        private void trayIcon_MouseDoubleClick(Object sender, MouseEventArgs e) {
            
            // Shows the state last recorded by the worker without checking again.
            if (tila == 0) {
                trayIcon.Icon = new Icon(global::Watch2.Properties.Resources.Icon2, 40, 40);    
                trayIcon.BalloonTipTitle = STR.STRINGS[STR.NOT_CONNECTED];
                trayIcon.BalloonTipText = STR.STRINGS[STR.NOT_CONNECTED];
                trayIcon.BalloonTipIcon = ToolTipIcon.Info;
                trayIcon.ShowBalloonTip(5000);
		} else {
                trayIcon.Icon = new Icon(global::Watch2.Properties.Resources.Icon1, 40, 40);
                trayIcon.BalloonTipTitle = STR.STRINGS[STR.CONNECTED];
                trayIcon.BalloonTipText = STR.STRINGS[STR.CONNECTED];
                trayIcon.BalloonTipIcon = ToolTipIcon.Info;
                trayIcon.ShowBalloonTip(5000);
            }
        }

        private void OnRefresh(System.Object sender, EventArgs e)
        {
            // Only sets the flag; the worker notices it within about 100 ms.
            refresh = true;
        }

        private void OnLanguage(System.Object sender, EventArgs e)
        {
        }


        protected override void OnLoad(EventArgs e)
        {
            // Hiding the form here keeps it from ever showing, so only the tray icon is visible.
            Visible = false; // Hide form window.
            ShowInTaskbar = false; // Remove from taskbar.
            base.OnLoad(e);
        }

        private void OnExit(Object sender, EventArgs e)
        {
            Application.Exit();
        }

        private void OnRestart(System.Object sender, EventArgs e)
        {
            // A new client is made on each call and disconnected when the commands finish.
            SshClient sshclient = new SshClient(MSUIP, "root", "SSH_PASSWORD");

            if (!connectSSH(ref sshclient)) return;
            
            // The processes are stopped first; the script then starts in the background, so
            // RunCommand returns without waiting for it.
            sshclient.RunCommand("killall msu");
            sshclient.RunCommand("killall msuautomounter");
            sshclient.RunCommand("/opt/run_msu.sh &");

            sshclient.Disconnect();

        }

        private void OnReboot(System.Object sender, EventArgs e)
        {
            // Becomes true when the root login fails and the msu account with sudo is used
            // instead.
            bool UsedUserName = false;
            SshClient sshclient = new SshClient(MSUIP, "root", "SSH_PASSWORD");
            SshClient sshclient2 = new SshClient(MSUIP, "msu", "SSH_PASSWORD");

            // The msu client is tried only when root fails. If both fail, the command is dropped,
            // and connectSSH has already shown any timeout message.
            if (!connectSSH(ref sshclient)) {
                UsedUserName = true;
                if (!connectSSH(ref sshclient2)) return;                
            }
            
            if (!UsedUserName){
                sshclient.RunCommand("reboot");
                sshclient.Disconnect();
	        } else {
                try
                {
                    // sudo -S reads the password from standard input. Any exception from the
                    // command is swallowed so that Disconnect still runs.
                    sshclient2.RunCommand("echo SSH_PASSWORD | sudo -S reboot");
                }
                catch(Exception) {}

                sshclient2.Disconnect();
            } 
        }

        /// <summary>
        /// Returns false with no message if Connect throws. Otherwise it polls IsConnected once a
        /// second, up to ten times; on timeout it shows an error box, disconnects and returns
        /// false. It runs on the UI thread, so the tray stays unresponsive while it waits.
        /// </summary>
        private bool connectSSH(ref SshClient sshclient)
        {
            if (sshclient == null) return false;
            try
            {
                sshclient.Connect();
            }
            catch (Exception)
            {
                return false;
            }

            int i;

            for (i = 0; (!sshclient.IsConnected) && (i < 10); i++)
            {
                System.Threading.Thread.Sleep(1000);
            }

            if (!sshclient.IsConnected)
            {
                MessageBox.Show(this, "Couldn't SSH to MSU.", "Error connecting to MSU.", MessageBoxButtons.OK, MessageBoxIcon.Error);
                sshclient.Disconnect();
                return false;
            }

            return true;
        }

        /// <summary>
        /// Wraps the value in single quotes for the remote shell and turns each embedded quote into
        /// '\'' (close, escaped quote, reopen); for example, a'b becomes 'a'\''b'.
        /// </summary>
        private static string ShellQuote(string value)
        {
            return "'" + value.Replace("'", "'\\''") + "'";
        }

        private void OnUpdateMSU(System.Object sender, EventArgs e)
        {
            // select a file
            OpenFileDialog Openfile = new OpenFileDialog();
            // Cancelling the dialog ends the command before any connection is made.
            if (Openfile.ShowDialog() != DialogResult.OK) return;
            string path = Openfile.FileName;
            string name = Openfile.SafeFileName;

            string folder = "/u02/audio/updatetemp";
            // A UNC-style path with forward slashes, so File.Copy writes through the unit's
            // network share; for address A and file x.tar it is //A/u02/audio/updatetemp/x.tar.
            string file = @"//" + MSUIP + folder + @"/" + name;


            bool UsedUserName = false;
            SshClient sshclient = new SshClient(MSUIP, "root", "SSH_PASSWORD");
            SshClient sshclient2 = new SshClient(MSUIP, "msu", "SSH_PASSWORD");

            if (!connectSSH(ref sshclient)) {
                UsedUserName = true;
                if (!connectSSH(ref sshclient2)) return;                
            }

            if (!UsedUserName)
            {
                // The folder is created and made world-writable before the copy through the share
                // below.
                sshclient.RunCommand(@"mkdir -p " + folder);
                sshclient.RunCommand(@"chmod 777 -R " + folder);
            }
            else
            {
                sshclient2.RunCommand(@"echo SSH_PASSWORD | sudo -S mkdir -p " + folder);
                sshclient2.RunCommand(@"echo SSH_PASSWORD | sudo -S chmod 777 -R " + folder);
                
            }


            try {

                if (File.Exists(file))
                {
                    // The user is asked before an existing file on the unit is replaced.
                    if (DialogResult.No == MessageBox.Show(this, "File already exists! Overwrite? ", "File already exists", MessageBoxButtons.YesNo, MessageBoxIcon.Asterisk))
                    {
                        return;
                    }
                }

                File.Copy(path, file, true);

            }
            catch(Exception) {

                // Copy failures report the target path and stop before any remote process is
                // killed.
                MessageBox.Show("Error copying file to the MSU: \n" + file); 
                return;
            }

            if (!UsedUserName)
            {
                // Steps in order: stop the processes, open up the uploaded files, unpack the
                // archive into the folder, then run update.sh from that folder, a path that must
                // exist after unpacking.
                sshclient.RunCommand(@"killall msu msu2 msu3");

                sshclient.RunCommand(@"chmod 777 /u02/audio/updatetemp/*");             
                // Only the file name comes from the user, so the whole archive path is quoted; the
                // destination folder is a fixed string.
                sshclient.RunCommand(@"tar -xf " + ShellQuote(folder + @"/" + name) + " -C " + folder);

                sshclient.RunCommand(folder + @"/update.sh");
                sshclient.Disconnect();
            } 
            else 
            {
                // Same sequence as the root branch, with each command run through sudo.
                sshclient2.RunCommand(@"echo SSH_PASSWORD | sudo -S killall msu msu2 msu3");

                sshclient2.RunCommand(@"echo SSH_PASSWORD | sudo -S chmod 777 /u02/audio/updatetemp/*");
                sshclient2.RunCommand(@"echo SSH_PASSWORD | sudo -S tar -xf " + ShellQuote(folder + @"/" + name) + " -C " + folder);

                sshclient2.RunCommand(@"echo SSH_PASSWORD | sudo -S " + folder + @"/update.sh");
                sshclient2.Disconnect();
            }
        }

        /// <summary>
        /// Uses the same root-then-msu fallback as OnReboot.
        /// </summary>
        private void OnHalt(System.Object sender, EventArgs e)
        {
            bool UsedUserName = false;
            SshClient sshclient = new SshClient(MSUIP, "root", "SSH_PASSWORD");
            SshClient sshclient2 = new SshClient(MSUIP, "msu", "SSH_PASSWORD");
            
            if (!connectSSH(ref sshclient)) {
                UsedUserName = true;
                if (!connectSSH(ref sshclient2)) return;                
            }

            if (!UsedUserName)
            {
                sshclient.RunCommand("shutdown -h now");
                sshclient.Disconnect();
            }
            else
            {
                try
                {
                    sshclient2.RunCommand("echo SSH_PASSWORD | sudo -S shutdown -h now");
                }
                catch (Exception) { }

                sshclient2.Disconnect();
            } 
        }

        protected override void Dispose(bool isDisposing)
            {
                    if (isDisposing)
                {
                    // Disposing the tray icon removes it from the notification area when the form
                    // is disposed.
                    trayIcon.Dispose();
                }

                base.Dispose(isDisposing);
            }

        private void InitializeComponent()
        {
            this.backgroundWorker1 = new System.ComponentModel.BackgroundWorker();
            this.SuspendLayout();
            // 
            // backgroundWorker1
            // 
            this.backgroundWorker1.DoWork += new System.ComponentModel.DoWorkEventHandler(this.backgroundWorker1_DoWork);
            // 
            // Watch2
            // 
            this.ClientSize = new System.Drawing.Size(284, 262);
            this.Name = "Watch2";
            this.ResumeLayout(false);

        }

        private void timer1_Tick(object sender, EventArgs e)
        {

        }


        /// <summary>
        /// Runs on the worker thread. Each pass waits up to 2 s, pings with a 500 ms timeout, then
        /// checks the share folder. If either check fails, it reports not connected and starts the
        /// next pass; on success it reports connected and waits up to 8 s more. A reachable unit is
        /// therefore checked about every 10 s, and an unreachable one about every 2.5 s plus any
        /// delay from the share check.
        /// </summary>
        private void backgroundWorker1_DoWork(Object sender, System.ComponentModel.DoWorkEventArgs e)
        {
            trayIcon.Text = STR.STRINGS[STR.NOT_CONNECTED];

            while (loop)
            {

                // 20 × 100 ms gives 2 s, ended early once refresh is set.
                for(int i = 0;(i< 20) && (!refresh); i++)
                {
                    System.Threading.Thread.Sleep(100);
                }

                // Cleared so that one click causes only one early check.
                refresh = false;

                Ping pingSender = new Ping();
        
                // Create a buffer of 32 bytes of data to be transmitted.
                PingOptions options = new PingOptions();
                options.DontFragment = true;

                string data = "asanakolab100pingponghulahoophaa";
                byte[] buffer = System.Text.Encoding.ASCII.GetBytes(data);
                int timeout = 500;

                IPStatus pingStatus;
                try
                {
                    // Send can throw, for example on an address that does not resolve, and that is
                    // treated as a failure.
                    pingStatus = pingSender.Send(MSUIP, timeout, buffer, options).Status;
                }
                catch (Exception)
                {
                    pingStatus = IPStatus.Unknown;
                }

                // A balloon shows only when tila was not already 0, so repeated failures stay
                // silent.
                if (pingStatus != IPStatus.Success)
                {
                    OnUiThread(delegate {
                    trayIcon.Text = STR.STRINGS[STR.NOT_CONNECTED];

                    if (tila != 0)
                    {
                        trayIcon.Icon = new Icon(global::Watch2.Properties.Resources.Icon2, 40, 40);
                        trayIcon.BalloonTipTitle = STR.STRINGS[STR.NOT_CONNECTED];
                        trayIcon.BalloonTipText = STR.STRINGS[STR.NOT_CONNECTED];
                        trayIcon.BalloonTipIcon = ToolTipIcon.Info;
                        trayIcon.ShowBalloonTip(5000);
                    }
                    });

                    // Invoke is synchronous, so the delegate above has already compared against
                    // the previous tila before it is overwritten here.
                    tila = 0;

                    continue;
                }

                if(!Directory.Exists(@"\\" + MSUIP + @"\u02\audio")) {
                    OnUiThread(delegate {
                    trayIcon.Text = STR.STRINGS[STR.NOT_CONNECTED];

                    if (tila != 0) {
                        trayIcon.Icon = new Icon(global::Watch2.Properties.Resources.Icon2, 40, 40);
				        trayIcon.BalloonTipTitle = STR.STRINGS[STR.NOT_CONNECTED];
				        trayIcon.BalloonTipText = STR.STRINGS[STR.NOT_CONNECTED];
				        trayIcon.BalloonTipIcon = ToolTipIcon.Info;
                        trayIcon.ShowBalloonTip(5000);
			        }
                    });
			  
                    tila = 0;
                    continue;
               }

                OnUiThread(delegate {
                trayIcon.Text = STR.STRINGS[STR.CONNECTED];

                if (tila != 1) {
                    trayIcon.Icon = new Icon(global::Watch2.Properties.Resources.Icon1, 40, 40);
                    trayIcon.BalloonTipTitle = STR.STRINGS[STR.CONNECTED];
			        trayIcon.BalloonTipText = STR.STRINGS[STR.CONNECTED];
			        trayIcon.BalloonTipIcon = ToolTipIcon.Info;
                    trayIcon.ShowBalloonTip(5000);
		        }
                });

                tila = 1;


                // 80 × 100 ms gives 8 s of extra wait after a success, also cut short by refresh.
                for(int i = 0;(i< 80) && (!refresh); i++)
                {
                    System.Threading.Thread.Sleep(100);
                }

                refresh = false;
            }
        }

        /// <summary>
        /// Mono's tray window does not survive changes made from the worker's thread: they run on
        /// the thread that made the form, or at once while the form has no window yet.
        /// </summary>
        private void OnUiThread(MethodInvoker change)
        {
            // Invoke blocks the worker until the UI thread has run the change.
            if (InvokeRequired) Invoke(change); else change();
        }

        /// <summary>
        /// Matches the process name exactly, without the extension, and keeps the last match. It
        /// returns false when none matches, and true otherwise whatever SetForegroundWindow
        /// returns.
        /// </summary>
        public static Boolean bringToFront(string title) 
        {
            // Get a handle to an application window.

            Process[] proc = Process.GetProcesses();
            Process myproc = null;

            foreach(Process p in proc) {
	
                if(p.ProcessName == title) { 
                    myproc = p;
                }
            }

            if (myproc == null)    
                return false;

            SetForegroundWindow(myproc.MainWindowHandle);
        
            return true;
        }
    }
}
