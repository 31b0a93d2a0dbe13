/*
 * Encodes audio to MP3 by running Lame.exe as a child process, with a command line built from the
 * source, target, bitrate and mode settings. EncodeInCurrentThread stores the settings in fields
 * and calls encode, which blocks until the process's standard error reaches end of stream. Encode
 * does the same on a new thread under encodeLock. Each stderr line is scanned for percent markers
 * and appended to returns, feeding the percent, advanced and finished callbacks, and Working
 * reports whether encode is running.
 */
using System;
using System.Linq;
using System.Threading;
using System.Diagnostics;

namespace AudioConvert
{
    public delegate void EnCodingAdvanced_delegate(string returns);
    public delegate void EnCodingPercent_delegate(int percent);

    class MP3Encoder
    {
        private string From = "";
        private string To = "";
        private int Bitrate = 128;
        private bool Vbr = false;
        private bool Fast = false;
        /// <summary>
        /// Accumulates every stderr line from every encode run on this instance; nothing clears it.
        /// </summary>
        public string returns = "";
        private bool MP3Encoding = false;
        /// <summary>
        /// Only threads started by Encode take this lock, which keeps them from overlapping on the
        /// shared settings fields. Direct EncodeInCurrentThread calls do not take it.
        /// </summary>
        private readonly object encodeLock = new object();

        private EnCodingAdvanced_delegate finished;
        private EnCodingAdvanced_delegate advanced;
        private EnCodingPercent_delegate percent;

        public void Encode(string from, string to)
        {
            Encode(from, to, 128, false, false);
        }

        public void Encode(string from, string to, int bitrate, bool vbr, bool fast)
        {
            Thread t1 = new Thread(() =>
            {
                lock (encodeLock)
                {
                    EncodeInCurrentThread(from, to, bitrate, vbr, fast);
                }
            });
            t1.Start();
        }

        public void EncodeInCurrentThread(string from, string to)
        {
            // Defaults here are 64 kbps in fast mode, unlike the 128 kbps non-fast defaults of
            // Encode(from, to).
            EncodeInCurrentThread(from, to, 64, false, true);
        }

        public void EncodeInCurrentThread(string from, string to, int bitrate, bool vbr, bool fast)
        {
            From = from;
            To = to;
            Bitrate = bitrate;
            Vbr = vbr;
            Fast = fast;
            encode();
        }

        private void encode()
        {
            MP3Encoding = true;
            string parms = "";
            // A .pcm source is passed as raw input (-r) at 32000 Hz (-s 32000) in mono mode (-m
            // m), matching the raw format CodecConvert assumes.
            if (From.ToLower().EndsWith(".pcm"))   //raw pcm file
                parms += "-r -s 32000 -m m ";
            if (Fast)
                parms += "-f ";
            if (Vbr)
                parms += "--abr ";
            else
                parms += "-b";
            // The bitrate follows -b with no space. For 128 kbps constant bitrate in fast mode
            // with a .wav source, the arguments become -f -b128 "in.wav" "out.mp3".
            parms += Bitrate.ToString() + " ";
            parms = parms + "\"" + From + "\" \"" + To + "\"";

            Process p = new Process();
            p.StartInfo.FileName = "Lame.exe";
            p.StartInfo.Arguments = parms;
            p.StartInfo.CreateNoWindow = true;
            p.StartInfo.UseShellExecute = false;
            p.StartInfo.RedirectStandardOutput = true;
            p.StartInfo.RedirectStandardError = true;
            p.Start();
            // The priority is set after Start because it applies to the running process.
            p.PriorityClass = ProcessPriorityClass.BelowNormal;
            // Only standard error is read. The loop ends when Lame.exe closes it, and that is
            // taken as the end of encoding.
            while (!p.StandardError.EndOfStream)
            {
                string line = p.StandardError.ReadLine();
                // The markers include the parentheses so that "(5%)" does not match inside "(15%)"
                // or "(95%)".
                if (line.Contains("(15%)") && percent != null)
                    percent(15);

                if (line.Contains("(25%)") && percent != null)
                    percent(25);

                if (line.Contains("(35%)") && percent != null)
                    percent(35);

                if (line.Contains("(45%)") && percent != null)
                    percent(45);

                if (line.Contains("(55%)") && percent != null)
                    percent(55);

                if (line.Contains("(65%)") && percent != null)
                    percent(65);

                if (line.Contains("(75%)") && percent != null)
                    percent(75);

                if (line.Contains("(85%)") && percent != null)
                    percent(85);

                if (line.Contains("(95%)") && percent != null)
                    percent(95);

                if (line.Contains("(5%)") && percent != null)
                    percent(5);

                if (line.Contains("(10%)") && percent != null)
                    percent(10);

                if (line.Contains("(20%)") && percent != null)
                    percent(20);

                if (line.Contains("(30%)") && percent != null)
                    percent(30);

                if (line.Contains("(40%)") && percent != null)
                    percent(40);

                if (line.Contains("(50%)") && percent != null)
                    percent(50);

                if (line.Contains("(60%)") && percent != null)
                    percent(60);

                if (line.Contains("(70%)") && percent != null)
                    percent(70);

                if (line.Contains("(80%)") && percent != null)
                    percent(80);

                if (line.Contains("(90%)") && percent != null)
                    percent(90);

                if (line.Contains("(100%)") && percent != null)
                    percent(100);

                // The advanced callback receives the whole text collected so far, not just the new
                // line.
                returns = returns + line + Environment.NewLine;
                if (advanced != null)
                    advanced(returns);
            }
            MP3Encoding = false;
            if (finished != null)
                finished(returns);
        }

        public EnCodingAdvanced_delegate EncodingFinished
        {
            // Finished and advanced handlers are added to any already set, whereas the percent
            // handler below replaces the previous one.
            set { finished += value; }
        }


        public EnCodingAdvanced_delegate EncodingAdvanced
        {
            set { advanced += value; }
        }

        public EnCodingPercent_delegate EncodingPercent
        {
            set { percent = value; }
        }

        /// <summary>
        /// True from the start of encode until standard error ends. Converter polls it while
        /// waiting for the output file.
        /// </summary>
        public bool Working
        {
            get
            {
                return MP3Encoding;
            }
        }




    }
}
