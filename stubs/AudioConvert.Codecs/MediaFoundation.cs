// Stand-in for NAudio's Media Foundation classes that AudioConvert uses (MediaFoundationResampler,
// MediaFoundationReader, MediaFoundationEncoder), which need Windows' mfplat.dll/mf.dll. Compiled into
// AudioConvert (001_AudioConvert/src/AudioConvert.csproj) in namespace AudioConvert, so they are found
// before NAudio.Wave's and CodecConvert.cs/Converter.cs name them unchanged. The resampler uses NAudio's
// managed WDL resampler; Debian's ffmpeg decodes (MP4/AAC and others) and encodes AAC.
using System;
using System.Diagnostics;
using System.IO;
using NAudio.Wave;

namespace AudioConvert
{
    class MediaFoundationResampler : IWaveProvider, IDisposable
    {
        IWaveProvider output;

        public MediaFoundationResampler(IWaveProvider sourceProvider, WaveFormat outputFormat)
        {
            output = WaveFormatConversionStream.Convert(sourceProvider, outputFormat);
        }

        public WaveFormat WaveFormat { get { return output.WaveFormat; } }
        public int Read(byte[] buffer, int offset, int count) { return output.Read(buffer, offset, count); }
        public void Dispose() { }
    }

    /// <summary>Decodes any file ffmpeg reads to 16-bit PCM at its own rate and channels.</summary>
    class MediaFoundationReader : WaveStream
    {
        string temp = Path.GetTempFileName();
        WaveFileReader pcm;

        public MediaFoundationReader(string file)
        {
            MediaFoundationEncoder.Wait(MediaFoundationEncoder.Ffmpeg(string.Format("-i \"{0}\" -c:a pcm_s16le -f wav \"{1}\"", file, temp), false));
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

    static class MediaFoundationEncoder
    {
        /// <summary>The AAC bitrates (bits per second) that Windows' encoder offers; ffmpeg's aac takes each.</summary>
        public static int[] GetEncodeBitrates(Guid audioSubtype, int sampleRate, int channels)
        {
            return new[] { 96000, 128000, 160000, 192000 };
        }

        /// <summary>Encodes 16-bit PCM to AAC in an MP4 file.</summary>
        public static void EncodeToAac(IWaveProvider inputProvider, string outputFile, int desiredBitRate)
        {
            WaveFormat f = inputProvider.WaveFormat;
            Process p = Ffmpeg(string.Format("-f s16le -ar {0} -ac {1} -i pipe:0 -c:a aac -b:a {2} -f mp4 \"{3}\"",
                f.SampleRate, f.Channels, desiredBitRate, outputFile), true);
            byte[] buffer = new byte[f.AverageBytesPerSecond];
            int n;
            while ((n = inputProvider.Read(buffer, 0, buffer.Length)) > 0)
                p.StandardInput.BaseStream.Write(buffer, 0, n);
            p.StandardInput.Close();
            Wait(p);
        }

        internal static Process Ffmpeg(string args, bool input)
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
}
