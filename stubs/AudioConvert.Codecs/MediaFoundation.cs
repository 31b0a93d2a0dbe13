// Stand-in for NAudio's Media Foundation classes that AudioConvert uses (MediaFoundationResampler,
// MediaFoundationReader, MediaFoundationEncoder), which need Windows' mfplat.dll/mf.dll. Compiled into
// AudioConvert (001_AudioConvert/src/AudioConvert.csproj) in namespace AudioConvert, so they are found
// before NAudio.Wave's and CodecConvert.cs/Converter.cs name them unchanged. The resampler uses NAudio's
// managed WDL resampler; Debian's ffmpeg decodes (MP4/AAC and others) and encodes AAC.
using System;
using System.Diagnostics;
using System.IO;
using NAudio.Wave;
using NAudio.WindowsMediaFormat;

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

    /// <summary>Decodes any file ffmpeg reads to 16-bit PCM at its own rate and channels, as the WMA reader does.</summary>
    class MediaFoundationReader : WMAFileReader
    {
        public MediaFoundationReader(string file) : base(file) { }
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
            Process p = Ffmpeg.Start(string.Format("-f s16le -ar {0} -ac {1} -i pipe:0 -c:a aac -b:a {2} -f mp4 \"{3}\"",
                f.SampleRate, f.Channels, desiredBitRate, outputFile), true);
            byte[] buffer = new byte[f.AverageBytesPerSecond];
            int n;
            while ((n = inputProvider.Read(buffer, 0, buffer.Length)) > 0)
                p.StandardInput.BaseStream.Write(buffer, 0, n);
            p.StandardInput.Close();
            Ffmpeg.Wait(p);
        }
    }
}
