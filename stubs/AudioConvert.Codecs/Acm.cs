// Stand-in for two Windows-only NAudio classes that AudioConvert uses, compiled into AudioConvert
// (001_AudioConvert/src/AudioConvert.csproj). Being in namespace AudioConvert, they are found before
// NAudio.Wave's, so Converter.cs and CodecConvert.cs name them unchanged:
// - WaveFormatConversionStream: NAudio's runs the Windows ACM codecs (Msacm32.dll); this one converts
//   PCM or float audio with NAudio's managed sample providers and WDL resampler.
// - Mp3FileReader: NAudio's decodes MP3 frames through ACM; this one decodes with NLayer (NuGet).
using System;
using NAudio.Wave;
using NAudio.Wave.SampleProviders;
using NLayer;

namespace AudioConvert
{
    class WaveFormatConversionStream : WaveStream
    {
        WaveStream source;
        IWaveProvider output;

        public WaveFormatConversionStream(WaveFormat targetFormat, WaveStream sourceStream)
        {
            source = sourceStream;
            output = Convert(sourceStream, targetFormat);
        }

        /// <summary>PCM in, same format out: NAudio hands PCM back as is, without ACM.</summary>
        public static WaveStream CreatePcmStream(WaveStream sourceStream)
        {
            return NAudio.Wave.WaveFormatConversionStream.CreatePcmStream(sourceStream);
        }

        /// <summary>Channels (mono/stereo), then sample rate, then 16-bit PCM.</summary>
        internal static IWaveProvider Convert(IWaveProvider source, WaveFormat format)
        {
            ISampleProvider samples = source.ToSampleProvider();
            if (samples.WaveFormat.Channels == 2 && format.Channels == 1)
                samples = new StereoToMonoSampleProvider(samples);
            else if (samples.WaveFormat.Channels == 1 && format.Channels == 2)
                samples = new MonoToStereoSampleProvider(samples);
            if (samples.WaveFormat.SampleRate != format.SampleRate)
                samples = new WdlResamplingSampleProvider(samples, format.SampleRate);
            return new SampleToWaveProvider16(samples);
        }

        public override WaveFormat WaveFormat { get { return output.WaveFormat; } }
        public override long Length { get { return source.Length * WaveFormat.AverageBytesPerSecond / source.WaveFormat.AverageBytesPerSecond; } }
        public override long Position
        {
            get { return source.Position * WaveFormat.AverageBytesPerSecond / source.WaveFormat.AverageBytesPerSecond; }
            set { throw new NotSupportedException(); }
        }
        public override int Read(byte[] buffer, int offset, int count) { return output.Read(buffer, offset, count); }

        protected override void Dispose(bool disposing)
        {
            if (disposing) source.Dispose();
            base.Dispose(disposing);
        }
    }

    /// <summary>16-bit PCM at the MP3's own rate and channels, as NAudio's reader gives.</summary>
    class Mp3FileReader : WaveStream
    {
        MpegFile mp3;
        WaveFormat format;
        float[] samples = new float[0];

        public Mp3FileReader(string mp3FileName)
        {
            mp3 = new MpegFile(mp3FileName);
            format = new WaveFormat(mp3.SampleRate, 16, mp3.Channels);
        }

        public override WaveFormat WaveFormat { get { return format; } }
        // NLayer counts bytes of 32-bit float samples, so half of that is 16-bit bytes.
        public override long Length { get { return mp3.Length / 2; } }
        public override long Position { get { return mp3.Position / 2; } set { mp3.Position = value * 2; } }

        public override int Read(byte[] buffer, int offset, int count)
        {
            if (samples.Length < count / 2) samples = new float[count / 2];
            int n = mp3.ReadSamples(samples, 0, count / 2);
            for (int i = 0; i < n; i++)
            {
                short v = (short)Math.Max(short.MinValue, Math.Min(short.MaxValue, samples[i] * 32768f));
                buffer[offset + 2 * i] = (byte)v;
                buffer[offset + 2 * i + 1] = (byte)(v >> 8);
            }
            return n * 2;
        }

        protected override void Dispose(bool disposing)
        {
            if (disposing) mp3.Dispose();
            base.Dispose(disposing);
        }
    }
}
