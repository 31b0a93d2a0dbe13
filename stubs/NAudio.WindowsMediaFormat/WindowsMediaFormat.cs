// Stand-in for NAudio.WindowsMediaFormat (IWMProfile, WM.ProfileManager, WmaWriter, WMAFileReader),
// which wraps the Windows Media Format SDK: no package serves it and it has no Linux build.
// Only the members AudioConvert calls; Debian's ffmpeg (wmav2) encodes and decodes the WMA files.
using System;
using System.Diagnostics;
using System.IO;
using NAudio.Wave;

namespace NAudio.WindowsMediaFormat
{
    public interface IWMProfile { }

    class AudioProfile : IWMProfile
    {
        internal int Kbps;
    }

    public static class WM
    {
        public static class ProfileManager
        {
            // The audio profiles AudioConvert names (Converter.cs profile32/64/128), by their bitrate.
            public static void LoadProfileByID(ref Guid id, out IWMProfile profile)
            {
                int kbps = id == new Guid("{09BB5BC4-3176-457f-8DD6-3CD919123E2D}") ? 32
                    : id == new Guid("{407B9450-8BDC-4ee5-88B8-6F527BD941F2}") ? 64
                    : id == new Guid("{1FC81930-61F2-436f-9D33-349F2A1C0F10}") ? 128 : 0;
                if (kbps == 0) throw new ArgumentException("Unknown Windows Media profile " + id);
                profile = new AudioProfile { Kbps = kbps };
            }
        }
    }

    static class Ffmpeg
    {
        internal static Process Start(string args, bool input)
        {
            var p = new Process();
            p.StartInfo = new ProcessStartInfo("ffmpeg", (input ? "" : "-nostdin ") + "-v error -y " + args) { UseShellExecute = false, RedirectStandardInput = input };
            p.Start();
            return p;
        }

        internal static void Wait(Process p)
        {
            p.WaitForExit();
            if (p.ExitCode != 0) throw new IOException("ffmpeg failed: " + p.StartInfo.Arguments);
        }
    }

    /// <summary>Encodes the 16-bit PCM written to it into WMA, copied to the stream when closed.</summary>
    public class WmaWriter : Stream
    {
        Stream output;
        string temp = Path.GetTempFileName();
        Process ffmpeg;

        public WmaWriter(Stream output, WaveFormat format, IWMProfile profile)
        {
            this.output = output;
            ffmpeg = Ffmpeg.Start(string.Format("-f s16le -ar {0} -ac {1} -i pipe:0 -c:a wmav2 -b:a {2}k -f asf \"{3}\"",
                format.SampleRate, format.Channels, ((AudioProfile)profile).Kbps, temp), true);
        }

        public override void Write(byte[] buffer, int offset, int count)
        {
            ffmpeg.StandardInput.BaseStream.Write(buffer, offset, count);
        }

        protected override void Dispose(bool disposing)
        {
            if (disposing && ffmpeg != null)
            {
                ffmpeg.StandardInput.Close();
                Ffmpeg.Wait(ffmpeg);
                ffmpeg = null;
                using (var wma = File.OpenRead(temp)) wma.CopyTo(output);
                output.Close();
                File.Delete(temp);
            }
            base.Dispose(disposing);
        }

        public override bool CanRead { get { return false; } }
        public override bool CanSeek { get { return false; } }
        public override bool CanWrite { get { return true; } }
        public override long Length { get { throw new NotSupportedException(); } }
        public override long Position { get { throw new NotSupportedException(); } set { throw new NotSupportedException(); } }
        public override void Flush() { }
        public override int Read(byte[] buffer, int offset, int count) { throw new NotSupportedException(); }
        public override long Seek(long offset, SeekOrigin origin) { throw new NotSupportedException(); }
        public override void SetLength(long value) { throw new NotSupportedException(); }
    }

    /// <summary>Decodes a WMA file to 16-bit PCM at its own rate and channels.</summary>
    public class WMAFileReader : WaveStream
    {
        string temp = Path.GetTempFileName();
        WaveFileReader pcm;

        public WMAFileReader(string file)
        {
            Ffmpeg.Wait(Ffmpeg.Start(string.Format("-i \"{0}\" -c:a pcm_s16le -f wav \"{1}\"", file, temp), false));
            pcm = new WaveFileReader(temp);
        }

        public override WaveFormat WaveFormat { get { return pcm.WaveFormat; } }
        public override long Length { get { return pcm.Length; } }
        public override long Position { get { return pcm.Position; } set { pcm.Position = value; } }
        public override int Read(byte[] buffer, int offset, int count) { return pcm.Read(buffer, offset, count); }

        protected override void Dispose(bool disposing)
        {
            if (disposing && pcm != null)
            {
                pcm.Dispose();
                pcm = null;
                File.Delete(temp);
            }
            base.Dispose(disposing);
        }
    }
}
