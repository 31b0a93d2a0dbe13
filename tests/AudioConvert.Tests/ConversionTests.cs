/*
 * Runs the audio converters end to end in a temporary folder. Each test writes a sine source with
 * NAudio, runs Converter or CodecConvert, and checks the output two ways: ffprobe for codec, rate,
 * channels and bit rate, and an ffmpeg decode for a 440 Hz tone of the expected length. Both
 * converters report through a static delegate that takes two ints, and the constructor points it
 * at this instance's message list. The tests read message 1 as the end, 2 and 3 as total and
 * progress, and 4 with 1 as a failure. For growing PCM input, another process appends to the file
 * while a CodecConvert runs, and EndCopyProcess lets the conversion finish.
 */
using System;
using System.Collections.Generic;
using System.Diagnostics;
using System.IO;
using System.Linq;
using System.Threading;
using NAudio.Wave;
using NAudio.Wave.SampleProviders;
using Xunit;

namespace AudioConvert.Tests
{
    // One class, so the tests share the converters' static message delegates one at a time.
    public class ConversionTests : IDisposable
    {
        /// <summary>
        /// xUnit builds a new instance for each test, so each test gets its own folder and message
        /// list, and Dispose removes the folder.
        /// </summary>
        readonly string dir = Path.Combine(Path.GetTempPath(), "actest-" + Guid.NewGuid().ToString("N"));
        readonly List<int[]> messages = new List<int[]>();

        public ConversionTests()
        {
            Directory.CreateDirectory(dir);
            // Both delegates are static, so each test repoints them at its own list. The lock is
            // needed because conversions can report from their own threads while a test reads the
            // list.
            Converter.m_audioconvertmessage = CodecConvert.m_audioconvertmessage = (m, p) => { lock (messages) messages.Add(new[] { m, p }); };
        }

        public void Dispose() { Directory.Delete(dir, true); }

        string F(string name) { return Path.Combine(dir, name); }

        static ISampleProvider Tone(int rate, int channels, double seconds, int hz = 440)
        {
            // SignalGenerator defaults to a sine wave, and Take ends the otherwise endless
            // provider after the given time.
            return new SignalGenerator(rate, channels) { Frequency = hz, Gain = 0.5 }.Take(TimeSpan.FromSeconds(seconds));
        }

        string Sine(string name, int rate, int channels, double seconds, int hz = 440)
        {
            WaveFileWriter.CreateWaveFile16(F(name), Tone(rate, channels, seconds, hz));
            return F(name);
        }

        // Raw 32 kHz 16-bit mono, as the media unit records it.
        static byte[] Pcm(double seconds)
        {
            // 64000 bytes per second is 32000 samples of 2 bytes on one channel, so 1 s gives
            // 64000 bytes and 0.5 s gives 32000.
            var bytes = new byte[(int)(64000 * seconds)];
            new SampleToWaveProvider16(Tone(32000, 1, seconds)).Read(bytes, 0, bytes.Length);
            return bytes;
        }

        // Another process appends, as the media unit does (Mono keeps share modes within a process).
        void Append(string pcm, double seconds)
        {
            File.WriteAllBytes(pcm + ".part", Pcm(seconds));
            // Appending through sh does the write from a separate process, so the converter sees
            // the file grow as it would from the media unit.
            Run("sh", "-c 'cat \"" + pcm + ".part\" >> \"" + pcm + "\"'");
        }

        static string Run(string exe, string args)
        {
            // Standard output is redirected so Probe can read ffprobe's result. It is read to the
            // end before WaitForExit, so a full pipe cannot stall the child process.
            var p = Process.Start(new ProcessStartInfo(exe, args) { UseShellExecute = false, RedirectStandardOutput = true });
            string output = p.StandardOutput.ReadToEnd();
            p.WaitForExit();
            Assert.Equal(0, p.ExitCode);
            return output;
        }

        // Codec, rate, channels and bit rate as ffprobe reads them.
        static string Probe(string file)
        {
            // csv=p=0 prints the stream values comma-separated with no section name, so a 2 s MP3
            // reads as mp3,32000,1,192000. TrimEnd drops any trailing commas.
            return Run("ffprobe", "-v error -show_entries stream=codec_name,sample_rate,channels,bit_rate -of csv=p=0 \"" + file + "\"").Trim().TrimEnd(',');
        }

        // Decodes with ffmpeg, apart from the code under test, and checks a 440 Hz tone of that length.
        static void AssertTone(string file, double seconds)
        {
            // Every format is decoded to one 32 kHz 16-bit mono WAV, so the same sample check
            // serves WAV, MP3, WMA and MP4. -nostdin keeps ffmpeg from reading the test's input.
            Run("ffmpeg", "-nostdin -v error -y -i \"" + file + "\" -ac 1 -ar 32000 -c:a pcm_s16le \"" + file + ".check.wav\"");
            short[] s;
            using (var r = new WaveFileReader(file + ".check.wav"))
            {
                var b = new byte[r.Length];
                r.Read(b, 0, b.Length);
                s = new short[b.Length / 2];
                Buffer.BlockCopy(b, 0, s, 0, b.Length);
            }
            // At 32000 samples per second, a 2 s tone must give between 60800 and 67200 samples.
            Assert.InRange(s.Length / 32000.0, seconds - 0.1, seconds + 0.1);
            int crossings = 0, sign = 0;
            // Samples within 1000 of zero are skipped, so small values near a crossing cannot add
            // extra sign changes.
            foreach (short v in s.Where(v => Math.Abs((int)v) > 1000))
            {
                if (sign != 0 && Math.Sign(v) != sign) crossings++;
                sign = Math.Sign(v);
            }
            // A sine changes sign twice per cycle, so 1760 changes over 2 s give 440 Hz. The check
            // accepts 410 to 470.
            Assert.InRange(crossings / 2.0 / seconds, 410, 470);
        }

        static WaveFormat FormatOf(string wav)
        {
            using (var r = new WaveFileReader(wav)) return r.WaveFormat;
        }

        void WaitFor(Func<bool> done)
        {
            var clock = Stopwatch.StartNew();
            while (!done() && clock.Elapsed.TotalSeconds < 60) Thread.Sleep(50);
            Assert.True(done());
        }

        bool Got(int msg) { lock (messages) return messages.Any(m => m[0] == msg); }

        [Fact]
        public void WavIsResampledToMsuFormatOnItsOwnThread()
        {
            string src = Sine("cd.wav", 44100, 2, 2);
            // With the fourth argument false, the call can return before the work ends, so the
            // test waits for message 1 before reading the file.
            Converter.Convert(src, F("track01.wav"), true, false, 128);
            WaitFor(() => Got(1));
            Assert.Equal(new WaveFormat(32000, 16, 1), FormatOf(F("track01.wav")));
            AssertTone(F("track01.wav"), 2);
            // The first message carries the source's data size: 44100 Hz × 4 bytes per stereo
            // 16-bit frame × 2 s = 352800.
            Assert.Equal(new[] { 2, 44100 * 4 * 2 }, messages[0]);
            // The last message is the end, so the one before it holds the final progress: 32000 ×
            // 2 bytes × 2 s = 128000.
            Assert.Equal(new[] { 3, 128000 }, messages[messages.Count - 2]);
        }

        [Fact]
        public void WavEncodesToMp3AtTheBitrateAndDecodesBackToWav()
        {
            // With both flags true, the call returns only once the MP3 is written, and the
            // argument 192 shows up as 192000 b/s.
            Converter.Convert(Sine("a.wav", 32000, 1, 2), F("a.mp3"), true, true, 192);
            Assert.Equal("mp3,32000,1,192000", Probe(F("a.mp3")));
            AssertTone(F("a.mp3"), 2);

            Converter.Convert(F("a.mp3"), F("b.wav"), false, true, 192);
            Assert.Equal(new WaveFormat(32000, 16, 1), FormatOf(F("b.wav")));
            AssertTone(F("b.wav"), 2);
        }

        /// <summary>
        /// The bit rate argument does not map in size order: 64 gives a 32 kb/s WMA, 128 gives 128
        /// kb/s and 192 gives 64 kb/s.
        /// </summary>
        [Theory]
        [InlineData(64, 32000)]
        [InlineData(128, 128000)]
        [InlineData(192, 64000)]
        public void BitrateChoosesTheWmaProfile(int bitrate, int wmaBitrate)
        {
            Converter.Convert(Sine("a.wav", 32000, 1, 2), F("a.wma"), true, true, bitrate);
            Assert.Equal("wmav2,32000,1," + wmaBitrate, Probe(F("a.wma")));
            AssertTone(F("a.wma"), 2);
        }

        [Fact]
        public void StereoCdWavEncodesToWma()
        {
            Converter.Convert(Sine("cd.wav", 44100, 2, 2), F("a.wma"), true, true, 64);
            AssertTone(F("a.wma"), 2);
        }

        [Fact]
        public void WmaDecodesToMsuWav()
        {
            // ffmpeg's lavfi sine source makes the 44.1 kHz stereo WMA input, so the input does
            // not depend on the code under test.
            Run("ffmpeg", "-nostdin -v error -f lavfi -i sine=f=440:r=44100:d=2 -ac 2 -c:a wmav2 -b:a 128k \"" + F("in.wma") + "\"");
            Converter.Convert(F("in.wma"), F("out.wav"), true, true, 0);
            Assert.Equal(new WaveFormat(32000, 16, 1), FormatOf(F("out.wav")));
            AssertTone(F("out.wav"), 2);
        }

        [Fact]
        public void MonosCombineToStereoAsLongAsTheShorter()
        {
            // The left file is 2 s at 440 Hz and the right is 1 s at 880 Hz, so the result should
            // stop after 1 s.
            Converter.CombineMonosToStereo(Sine("l.wav", 32000, 1, 2), Sine("r.wav", 32000, 1, 1, 880), F("lr.wav"));
            using (var lr = new WaveFileReader(F("lr.wav")))
            using (var l = new WaveFileReader(F("l.wav")))
            using (var r = new WaveFileReader(F("r.wav")))
            {
                Assert.Equal(new WaveFormat(32000, 16, 2), lr.WaveFormat);
                Assert.Equal(TimeSpan.FromSeconds(1), lr.TotalTime);
                // 32000 frames cover the whole second. Each output frame must hold the left file's
                // sample and then the right file's, unchanged.
                for (int i = 0; i < 32000; i++)
                {
                    float[] frame = lr.ReadNextSampleFrame();
                    Assert.Equal(l.ReadNextSampleFrame()[0], frame[0]);
                    Assert.Equal(r.ReadNextSampleFrame()[0], frame[1]);
                }
            }
        }

        /// <summary>
        /// The WAV bit rate of 512000 is 32000 × 16 bits × 1 channel. MP4 comes out as 44.1 kHz
        /// AAC, and only that prefix is fixed.
        /// </summary>
        [Theory]
        [InlineData(".WAV", "pcm_s16le,32000,1,512000")]
        [InlineData(".MP3", "mp3,32000,1,64000")]
        [InlineData(".WMA", "wmav2,32000,1,64000")]
        [InlineData(".MP4", "aac,44100,1,")]
        public void GrowingPcmConvertsToEachFormatUntilEndCopyProcess(string ext, string probe)
        {
            File.WriteAllBytes(F("ch01S.pcm"), Pcm(1));
            // The conversion starts on a file that so far holds 1 s. The pauses let it read that
            // part and then see the second that another process appends.
            CodecConvert c = CodecConvert.Convert(F("ch01S.pcm"), F("out" + ext), false);
            Thread.Sleep(500);
            Append(F("ch01S.pcm"), 1);
            Thread.Sleep(500);
            // After EndCopyProcess the test waits for HasEnded. A 2 s result shows that the
            // appended data was converted too.
            c.EndCopyProcess();
            WaitFor(c.HasEnded);
            Assert.StartsWith(probe, Probe(F("out" + ext)));
            AssertTone(F("out" + ext), 2);
        }

        [Fact]
        public void WavEncodesToMp4AndDecodesBackWithPercentMessages()
        {
            CodecConvert.Convert(Sine("a.wav", 32000, 1, 2), F("a.mp4"), true);
            Assert.StartsWith("aac,44100,1,", Probe(F("a.mp4")));
            // For MP4 the messages count in percent: a total of 100, progress at 30, 60, 90 and
            // 100, then the end message with 0.
            Assert.Equal(new[] { "2 100", "3 30", "3 60", "3 90", "3 100", "1 0" }, messages.Select(m => m[0] + " " + m[1]));

            CodecConvert.Convert(F("a.mp4"), F("b.wav"), true);
            Assert.Equal(new WaveFormat(32000, 16, 1), FormatOf(F("b.wav")));
            AssertTone(F("b.wav"), 2);
        }

        [Fact]
        public void BackgroundCollectionFinishesEveryWavBeforeItHasEnded()
        {
            string[] pcm = { F("ch01S.pcm"), F("ch02S.pcm"), null };
            foreach (string p in pcm.Take(2)) File.WriteAllBytes(p, Pcm(1));
            CodecConvert c = CodecConvert.ConvertMultipleFile(pcm, new[] { F("Ann.WAV"), F("Ben.WAV"), null });
            Thread.Sleep(500);
            foreach (string p in pcm.Take(2)) Append(p, 1);
            // HasEnded is checked straight after EndCopyProcess with no wait, so both WAVs must
            // already be complete when that call returns.
            c.EndCopyProcess();
            Assert.True(c.HasEnded());
            // Each WAV is a 44-byte header plus 2 s of data: 2 × 64000 = 128000 bytes.
            Assert.Equal(new long[] { 44 + 128000, 44 + 128000 }, new[] { "Ann.WAV", "Ben.WAV" }.Select(w => new FileInfo(F(w)).Length));
            foreach (string wav in new[] { "Ann.WAV", "Ben.WAV" })
            {
                Assert.Equal(new WaveFormat(32000, 16, 1), FormatOf(F(wav)));
                AssertTone(F(wav), 2);
            }
        }

        [Fact]
        public void TracksConcatenateAndOnlyInOneFormat()
        {
            // 1 s plus 0.5 s of 32 kHz tone must make a single 1.5 s file.
            CodecConvert.Concatenate(F("cd.wav"), new List<string> { Sine("1.wav", 32000, 1, 1), Sine("2.wav", 32000, 1, 0.5) });
            AssertTone(F("cd.wav"), 1.5);
            // A 44.1 kHz track among 32 kHz ones must throw InvalidOperationException instead of
            // being joined.
            Assert.Throws<InvalidOperationException>(() =>
                CodecConvert.Concatenate(F("x.wav"), new List<string> { F("1.wav"), Sine("3.wav", 44100, 1, 1) }));
        }

        [Fact]
        public void SameExtensionIsCopiedWithProgressMessages()
        {
            string src = Sine("a.wav", 44100, 2, 1);
            // With the same extension on both sides, the bytes are copied unchanged, and progress
            // counts bytes of the source file.
            Converter.Convert(src, F("b.wav"), false, true, 128);
            Assert.Equal(File.ReadAllBytes(src), File.ReadAllBytes(F("b.wav")));
            int length = (int)new FileInfo(src).Length;
            Assert.Equal(new[] { 2, length }, messages[0]);
            Assert.Equal(new[] { 3, length }, messages[messages.Count - 2]);
            Assert.Equal(new[] { 1, 0 }, messages.Last());
        }

        [Fact]
        public void FailedCopySendsMessage4()
        {
            // The destination folder does not exist, so the copy fails: the last message is 4 with
            // 1, and no end message is sent.
            Converter.Convert(Sine("a.wav", 32000, 1, 1), F("missing/b.wav"), false, true, 128);
            Assert.Equal(new[] { 4, 1 }, messages.Last());
            Assert.DoesNotContain(messages, m => m[0] == 1);
        }

        [Fact]
        public void MissingSourceSendsMessage4()
        {
            Converter.Convert(F("missing.wav"), F("b.mp3"), true, true, 64);
            Assert.Equal(new[] { new[] { 4, 1 } }, messages);
        }

        [Fact]
        public void FailedCodecConversionSendsMessage4()
        {
            CodecConvert c = CodecConvert.Convert(F("missing.wav"), F("b.wav"), true);
            Assert.True(c.HasEnded());
            Assert.Equal(new[] { 4, 1 }, messages.Last());
            Assert.DoesNotContain(messages, m => m[0] == 1);
        }

        [Fact]
        public void FailedMp3EncodingSendsMessage4()
        {
            // The conversion runs on a task with a 30 s limit, so a hang in the encoder fails the
            // test instead of stalling the run.
            var t = System.Threading.Tasks.Task.Run(() => Converter.Convert(Sine("a.wav", 32000, 1, 1), F("missing/a.mp3"), false, true, 64));
            Assert.True(t.Wait(30000));
            Assert.Equal(new[] { 4, 1 }, messages.Last());
            Assert.DoesNotContain(messages, m => m[0] == 1);
        }
    }
}
