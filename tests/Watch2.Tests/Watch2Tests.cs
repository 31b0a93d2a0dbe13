/*
 * Runs the Watch2 tray program against a local unit. Each test writes the two UTF-16 settings
 * files, creates the form, and reads or calls its private members by reflection. The poll's state
 * shows in the field tila (0 means not connected, 1 means connected) and in the tray text. That
 * state depends on whether the unit's audio share exists, which ShareOn toggles by renaming the
 * folder. Commands sent to the unit are checked as the lines they add to its command log, and
 * Dispose stops the poll before the next test starts.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.IO;
using System.Linq;
using System.Reflection;
using System.Text;
using System.Threading;
using System.Windows.Forms;
using Xunit;
using W = Watch2.Watch2;

namespace Watch2.Tests
{
    // Needs MONO_IOMAP=all (as test.sh sets) and, for the SSH jobs, the MSU stand-in (stubs/msu/start-msu.sh) running.
    public class Watch2Tests : IDisposable
    {
        static readonly string Dir = Environment.GetFolderPath(Environment.SpecialFolder.CommonDocuments) + "\\PRIDELIO\\Lab100\\";
        /// <summary>
        /// Every command sent to the unit is expected to carry this sudo prefix.
        /// </summary>
        const string Share = @"\\127.0.0.1\u02\audio", Log = "/var/lib/msu-stand-in/commands.log", Sudo = "echo SSH_PASSWORD | sudo -S ";

        static object Get(W w, string field) => typeof(W).GetField(field, BindingFlags.NonPublic | BindingFlags.Instance).GetValue(w);
        /// <summary>
        /// Handlers are invoked the way a menu click would call them, with a null sender and empty
        /// arguments.
        /// </summary>
        static void Call(W w, string handler) => typeof(W).GetMethod(handler, BindingFlags.NonPublic | BindingFlags.Instance).Invoke(w, new object[] { null, EventArgs.Empty });
        static NotifyIcon Tray(W w) => (NotifyIcon)Get(w, "trayIcon");

        // Points the program at the stand-in unit before it starts, so it never polls its built-in address.
        static W Start(int lang, string unit = "127.0.0.1")
        {
            Directory.CreateDirectory(Dir);
            // Encoding.Unicode writes UTF-16 with a byte order mark, the same form the IniFile
            // test reads.
            File.WriteAllText(Dir + "Lab100.ecf", "[MSU]\r\nTcpip=" + unit + "\r\n", Encoding.Unicode);
            File.WriteAllText(Dir + "Properties.ecf", "[Lab\\Lab100\\Settings]\r\nDefaultLanguage=" + lang + "\r\n", Encoding.Unicode);
            return new W();
        }

        static void ShareOn(bool on)
        {
            if (on && Directory.Exists(Share + ".off")) Directory.Move(Share + ".off", Share);
            if (!on && Directory.Exists(Share)) Directory.Move(Share, Share + ".off");
            // Either way the named folder exists afterwards, so the next rename has something to
            // move.
            Directory.CreateDirectory(on ? Share : Share + ".off");
        }

        static bool Until(Func<bool> ok, int ms)
        {
            // Checks every 100 ms until the time runs out, then once more, so a condition met at
            // the deadline still counts.
            for (; ms > 0 && !ok(); ms -= 100) Thread.Sleep(100);
            return ok();
        }

        static string[] Sent(Action job)
        {
            int before = File.ReadAllLines(Log).Length;
            job();
            // Only lines added during the job are returned, so commands from earlier tests are
            // ignored.
            return File.ReadAllLines(Log).Skip(before).ToArray();
        }

        W w;

        public void Dispose()
        {
            if (w != null)
            {
                // The poll's tray changes run on its own thread here (the form has no window): the next
                // test starts only after the poll has ended (its end is posted to this thread), so no two
                // threads change tray windows at once.
                typeof(W).GetField("loop", BindingFlags.NonPublic | BindingFlags.Instance).SetValue(w, false);
                var poll = (BackgroundWorker)Get(w, "backgroundWorker1");
                var refresh = typeof(W).GetField("refresh", BindingFlags.NonPublic | BindingFlags.Instance);
                Until(() => { refresh.SetValue(w, true); Application.DoEvents(); return !poll.IsBusy; }, 10000);
            }
            w?.Dispose();
            ShareOn(true);
            File.Delete(Dir + "Properties.ecf");
        }

        [Fact]
        public void IniFileReadsUtf16CaseInsensitivelyAndThrowsOnAnythingMissing()
        {
            string path = Path.GetTempFileName();
            // A matching key in another section is ignored, while the lowercase section and the
            // key with spaces still match.
            File.WriteAllText(path, "[Other]\r\nTcpip=1\r\n[msu]\r\n TCPIP = 127.0.0.9 \r\n", Encoding.Unicode);
            Assert.Equal("127.0.0.9", new IniFile(path).Read("Tcpip", "MSU"));
            // A missing key or section throws KeyNotFoundException, and a missing file throws
            // FileNotFoundException.
            Assert.Throws<KeyNotFoundException>(() => new IniFile(path).Read("Port", "MSU"));
            Assert.Throws<KeyNotFoundException>(() => new IniFile(path).Read("Tcpip", "Lab"));
            Assert.Throws<FileNotFoundException>(() => new IniFile(path + ".none").Read("Tcpip", "MSU"));
        }

        [Theory]
        [InlineData(7, "Päivitä")]
        [InlineData(5, "Refresh")]
        public void StartShowsTheTrayIconWithTheMenuInTheSettingsLanguage(int lang, string refresh)
        {
            w = Start(lang);
            Assert.True(Tray(w).Visible);
            Assert.Equal("127.0.0.1", Get(w, "MSUIP"));
            Assert.Equal(refresh, ((ContextMenu)Get(w, "trayMenu")).MenuItems[0].Text);
        }

        [Fact]
        public void PollIsRedWithoutTheUnitsShareAndGreenWithIt()
        {
            ShareOn(false);
            w = Start(1);
            Thread.Sleep(3000);
            Assert.Equal(0, Get(w, "tila"));
            Assert.Equal("MSU Not connected. Searching for MSU...", Tray(w).Text);
            ShareOn(true);
            Assert.True(Until(() => (int)Get(w, "tila") == 1, 3000));
            Assert.Equal("MSU Connection Ok.", Tray(w).Text);
        }

        [Fact]
        public void PollGoesOnAfterTheUnitsNameFailedToResolve()
        {
            w = Start(1, "no such unit"); // refused before any name server is asked
            Thread.Sleep(3000);
            Assert.Equal(0, Get(w, "tila"));
            // Changing MSUIP while the poll runs is enough for a later pass to connect.
            typeof(W).GetField("MSUIP", BindingFlags.NonPublic | BindingFlags.Instance).SetValue(w, "127.0.0.1");
            Assert.True(Until(() => (int)Get(w, "tila") == 1, 3000));
        }

        [Fact]
        public void RefreshCutsTheConnectedWaitShort()
        {
            w = Start(1);
            Assert.True(Until(() => (int)Get(w, "tila") == 1, 3000));
            ShareOn(false);
            // After the handler runs, the drop to 0 must show within 4 s.
            Call(w, "OnRefresh");
            Assert.True(Until(() => (int)Get(w, "tila") == 0, 4000));
        }

        [Fact]
        public void RebootAndShutdownFallBackFromRootToMsuWithSudo()
        {
            w = Start(1);
            Assert.Equal(new[] { Sudo + "reboot" }, Sent(() => Call(w, "OnReboot")));
            Assert.Equal(new[] { Sudo + "shutdown -h now" }, Sent(() => Call(w, "OnHalt")));
        }

        [Fact]
        public void UpdateCopiesTheChosenFileToTheShareAndSendsTheUpdateCommands()
        {
            // The space and apostrophe in the name test the quoting: in the tar command each '
            // becomes '\'' inside single quotes.
            string name = Guid.NewGuid().ToString("N") + " it's.tar", path = Path.Combine(Path.GetTempPath(), name);
            File.WriteAllText(path, "package");
            w = Start(1);
            // Mono's tray icon can fail to paint while the poll swaps the icon, so the file dialog opens once the state is steady.
            Assert.True(Until(() => (int)Get(w, "tila") == 1, 3000));
            // The file dialog is modal, so a WinForms timer does the work: its ticks still run
            // inside the dialog's loop on this thread. It finds the dialog by its accept button,
            // types the path and accepts.
            var pick = new System.Windows.Forms.Timer { Interval = 1000 };
            pick.Tick += (s, e) =>
            {
                Form dialog = Application.OpenForms.Cast<Form>().LastOrDefault(f => f.AcceptButton != null);
                if (dialog == null) return;
                pick.Stop();
                dialog.ActiveControl.Text = path;
                dialog.AcceptButton.PerformClick();
            };
            pick.Start();
            string[] sent = Sent(() => Call(w, "OnUpdateMSU"));
            Assert.Equal("package", File.ReadAllText(Share + "\\updatetemp\\" + name));
            // The expected order is: make the folder, open its rights, end msu, msu2 and msu3,
            // open the files' rights, unpack, then run update.sh.
            Assert.Equal(new[] { "mkdir -p /u02/audio/updatetemp", "chmod 777 -R /u02/audio/updatetemp", "killall msu msu2 msu3",
                "chmod 777 /u02/audio/updatetemp/*", "tar -xf '/u02/audio/updatetemp/" + name.Replace("'", "'\\''") + "' -C /u02/audio/updatetemp",
                "/u02/audio/updatetemp/update.sh" }.Select(c => Sudo + c), sent);
            File.Delete(Share + "\\updatetemp\\" + name);
        }

        [Fact]
        public void ExitEndsTheProgram()
        {
            // The form runs its own message loop on an STA thread. OnExit is called from Load, so
            // the loop must end and the form must be disposed within 10 s.
            var run = new Thread(() => { w = Start(1); w.Load += (s, e) => Call(w, "OnExit"); Application.Run(w); });
            run.SetApartmentState(ApartmentState.STA);
            run.Start();
            Assert.True(run.Join(10000));
            Assert.True(w.IsDisposed);
        }
    }
}
