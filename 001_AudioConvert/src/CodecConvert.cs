/*
 * Converts raw PCM, WAV and MP4 audio into WAV, WMA, MP4 (AAC) or MP3 using NAudio readers,
 * resamplers and encoders, and hands MP3 encoding to MP3Encoder. Convert or ConvertMultipleFile
 * create an instance that holds the file pair and run doConversion, on a new thread unless told
 * otherwise. doConversion picks a pipeline from the two file extensions, sometimes chaining
 * intermediate WAV files that are deleted afterwards. The static finished flag is shared by all
 * instances: several copy loops treat a zero-byte read as no data yet and keep polling until
 * EndCopyProcess sets it. Progress and results go to the static m_audioconvertmessage callback,
 * and the static has_ended flag, read through HasEnded, is set when a conversion's work is done.
 */
using System;
using System.Collections.Generic;
using NAudio;
using NAudio.Wave;
using NAudio.WindowsMediaFormat;
using System.Threading;
using NAudio.MediaFoundation;
using System.Windows.Forms;
using System.IO;

namespace AudioConvert
{
    public class CodecConvert
    {
        /// <summary>
        /// Callback shared by every instance. Each call site checks it for null, so leaving it
        /// unset silences all progress and completion reporting.
        /// </summary>
        public static AudioConverterMessage m_audioconvertmessage;

        /// <summary>
        /// Shared by all instances. While it is false, the loops in CreateWaveFile,
        /// PcmToWavConvert, PcmToWmaConvert and PcmToMp3Convert4 wait on zero-byte reads instead of
        /// ending. Convert and ConvertMultipleFile reset it, and EndCopyProcess sets it.
        /// </summary>
        static bool finished = false;
        /// <summary>
        /// Shared by all instances and returned by HasEnded, so it reflects whichever conversion
        /// last set or reset it.
        /// </summary>
        static bool has_ended = false;
        /// <summary>
        /// Source and target paths for doConversion. doConversionFileList overwrites them with each
        /// pair from FileFromList and FileToList in turn.
        /// </summary>
        private string FileFrom;
        private string FileTo;
        private string[] FileFromList;
        private string[] FileToList;

        /// <summary>
        /// Copies sourceProvider into a WAV file in its own format, in blocks of four seconds of
        /// audio. At 32000 Hz, 16-bit mono, AverageBytesPerSecond is 64000, so each read asks for
        /// 256000 bytes.
        /// </summary>
        void CreateWaveFile(string filename, IWaveProvider sourceProvider)
        {
            using (WaveFileWriter writer = new WaveFileWriter(filename, sourceProvider.WaveFormat))
            {
                long pos = 0;
                int blockSize = sourceProvider.WaveFormat.AverageBytesPerSecond * 4;
                byte[] buffer = new byte[blockSize];
                while (true)
                {
                    int bytesRead = sourceProvider.Read(buffer, 0, buffer.Length);
                    // A zero-byte read is not taken as the end: the loop sleeps 10 ms and reads
                    // again until EndCopyProcess has set finished, so a source that is still being
                    // filled keeps being copied.
                    if (bytesRead == 0)
                    {
                        if (finished == true)
                        {
                            break;
                        }
                        else
                        {
                            Thread.Sleep(10);
                        }
                    }
                    else
                    {
                        pos += bytesRead;
                        // The running total is checked before writing because the WAV header
                        // stores sizes in 32 bits. A source that never ends would otherwise grow
                        // the file without bound.
                        if (pos > Int32.MaxValue)
                            throw new InvalidOperationException("WAV File cannot be greater than 2GB. " +
                                    "Check that sourceProvider is not an endless stream.");
                        writer.Write(buffer, 0, bytesRead);
                        // Flushing after each block keeps the file on disk current while the loop
                        // may wait a long time for more data.
                        writer.Flush();
                    }
                }
                writer.Close();
            }

        }

        /// <summary>
        /// Treats the raw file as 32000 Hz, 16-bit mono PCM and writes it behind a WAV header of
        /// the same format, 8000 bytes at a time, which is 0.125 s at 64000 bytes per second.
        /// </summary>
        public string PcmToWavConvert(string filefrom, string fileto)
        {
            Stream ms = new FileStream(filefrom, FileMode.Open, FileAccess.Read);

            Stream wavOut = null;
            wavOut = new FileStream(fileto, FileMode.Create, FileAccess.Write);

            using (WaveStream stm = WaveFormatConversionStream.CreatePcmStream(new RawSourceWaveStream(ms, new WaveFormat(32000, 16, 1))))
            {
                byte[] buffer = new byte[1 * 8000];
                WaveFileWriter wfw = new WaveFileWriter(wavOut, new WaveFormat(32000, 16, 1));
                int read = stm.Read(buffer, 0, 1 * 8000);
                while (true)
                {
                    // A zero read ends the loop only once finished is set. Until then the loop
                    // sleeps in 10 ms steps.
                    if (read == 0)
                    {
                        if (finished == true)
                        {
                            break;
                        }
                        else
                        {
                            Thread.Sleep(10);
                        }
                    }
                    else
                    {
                        wfw.Write(buffer, 0, read);
                        // Sleep(0) yields the rest of the time slice to other ready threads
                        // between blocks.
                        Thread.Sleep(0);
                        read = stm.Read(buffer, 0, 1 * 8000);
                    }
                }
                // Disposing the writer updates the size fields in the WAV header, so it has to
                // happen before wavOut is closed.
                wfw.Dispose();
            }
            wavOut.Close();
            ms.Close();
            return fileto;
        }

        /// <summary>
        /// Reads the raw input as 32000 Hz, 16-bit mono like PcmToWavConvert, but writes it through
        /// CreateWaveFile, so it uses that method's 4-second blocks and wait-for-finished
        /// behaviour. It returns fileto so callers can chain the next step on it.
        /// </summary>
        public string PcmToWavConvert2(string filefrom, string fileto)
        {

            Stream ms = new FileStream(filefrom, FileMode.Open, FileAccess.Read);
            using (WaveStream stm = WaveFormatConversionStream.CreatePcmStream(new RawSourceWaveStream(ms, new WaveFormat(32000, 16, 1))))
            {
                CreateWaveFile(fileto, stm);
            }
            ms.Close();

            return fileto;
        }

        /// <summary>
        /// Like PcmToWavConvert2, but adds a format conversion from 32000 Hz to 44100 Hz, 16-bit
        /// mono before writing.
        /// </summary>
        public string PcmToWavConvert3(string filefrom, string fileto)
        {

            Stream ms = new FileStream(filefrom, FileMode.Open, FileAccess.Read);
            using (WaveStream stm = WaveFormatConversionStream.CreatePcmStream(new RawSourceWaveStream(ms, new WaveFormat(32000, 16, 1))))
            {
                using (WaveFormatConversionStream wc = new WaveFormatConversionStream(new WaveFormat(44100, 16, 1), stm))
                {
                    CreateWaveFile(fileto, wc);
                }
            }
            ms.Close();

            return fileto;
        }

        /// <summary>
        /// Hands the whole job to PCM2Wave_32bit.convert and returns fileto. doConversion uses this
        /// variant for .pcm to .wav.
        /// </summary>
        public string PcmToWavConvert4(string filefrom, string fileto)
        {

            PCM2Wave_32bit.convert(filefrom, fileto, true);

            return fileto;
        }

        /// <summary>
        /// Resamples a WAV read by WaveFileReader to 44100 Hz, 16-bit mono through Media
        /// Foundation. That is the rate WavToMp4Convert queries AAC bitrates for.
        /// </summary>
        public string WavToWavConvert(string filefrom, string fileto)
        {

            WaveFormat resampleFormat = new WaveFormat(44100, 16, 1);
            using (WaveFileReader rdr = new WaveFileReader(filefrom))
            {
                using (MediaFoundationResampler resampler = new MediaFoundationResampler(rdr, resampleFormat))
                {
                    WaveFileWriter.CreateWaveFile(fileto, resampler);
                }
            }

            return fileto;
        }

        /// <summary>
        /// Reads the raw file as 32000 Hz, 16-bit mono and feeds it in 64000-byte (one second)
        /// chunks to a WmaWriter built from the profile with the GUID below.
        /// </summary>
        public void PcmToWmaConvert(string filefrom, string fileto)
        {
            Stream ms = new FileStream(filefrom, FileMode.Open, FileAccess.Read);
            using (WaveStream stm2 = WaveFormatConversionStream.CreatePcmStream(new RawSourceWaveStream(ms, new WaveFormat(32000, 16, 1))))
            {
                NAudio.WindowsMediaFormat.IWMProfile profile = null;
                Guid profile64 = new Guid("{407B9450-8BDC-4ee5-88B8-6F527BD941F2}");
                NAudio.WindowsMediaFormat.WM.ProfileManager.LoadProfileByID(ref profile64, out profile);
                NAudio.WindowsMediaFormat.WmaWriter WMAwriter = new NAudio.WindowsMediaFormat.WmaWriter(new FileStream(fileto, FileMode.Create), new WaveFormat(32000, 16, 1), profile);

                using (WMAwriter)
                {
                    byte[] byteArray = null;
                    int bytesread = 0;

                    byteArray = new byte[64000];

                    bytesread = stm2.Read(byteArray, 0, byteArray.Length);
                    // This local has_ended hides the static field of the same name, so ending this
                    // loop does not change what HasEnded returns.
                    bool has_ended = false;
                    while (!has_ended)
                    {
                        // As in CreateWaveFile, an empty read ends the copy only once finished is
                        // set. Otherwise the stream is read again after 10 ms.
                        if (bytesread == 0)
                        {
                            if (finished == true)
                            {
                                has_ended = true;
                            }
                            else
                            {
                                Thread.Sleep(10);
                                bytesread = stm2.Read(byteArray, 0, byteArray.Length);
                            }
                        }
                        else
                        {
                            WMAwriter.Write(byteArray, 0, bytesread);
                            bytesread = stm2.Read(byteArray, 0, byteArray.Length);
                        }
                    }
                }
            }
            ms.Close();
        }

        /// <summary>
        /// Builds the AAC file in three steps: raw PCM to a 32000 Hz WAV at fileto + ".wav", that
        /// to a 44100 Hz WAV at fileto + "-2.wav", then AAC encoding into fileto. For fileto
        /// "a.mp4" the temporaries are "a.mp4.wav" and "a.mp4-2.wav".
        /// </summary>
        public void PcmToMp4Convert(string filefrom, string fileto)
        {
            string wavefirst = "";
            string wavesecond = "";
            try
            {
                wavefirst = PcmToWavConvert2(filefrom, fileto + ".wav");
                wavesecond = WavToWavConvert(wavefirst, fileto + "-2.wav");
                WavToMp4Convert(wavesecond, fileto);
                File.Delete(wavesecond);
                File.Delete(wavefirst);
            }
            catch
            {
                File.Delete(wavesecond);
                File.Delete(wavefirst);
                throw;
            }
        }

        /// <summary>
        /// Uses the same two intermediate WAVs as PcmToMp4Convert, then MP3-encodes the 44100 Hz
        /// one with the in-thread encoder defaults of 64 kbps in fast mode.
        /// </summary>
        private void PcmToMp3Convert(string FileFrom, string FileTo)
        {
            string wavefirst = PcmToWavConvert2(FileFrom, FileTo + ".wav");
            string wavesecond = WavToWavConvert(wavefirst, FileTo + "-2.wav");
            MP3Encoder x = new MP3Encoder();
            x.EncodeInCurrentThread(wavesecond, FileTo);
            File.Delete(wavesecond);
            File.Delete(wavefirst);
        }

        /// <summary>
        /// Reaches a 44100 Hz WAV in a single pass through PcmToWavConvert3 before MP3 encoding.
        /// </summary>
        private void PcmToMp3Convert2(string FileFrom, string FileTo)
        {
            string wavefirst = PcmToWavConvert3(FileFrom, FileTo + ".wav");
            MP3Encoder x = new MP3Encoder();
            x.EncodeInCurrentThread(wavefirst, FileTo);
            File.Delete(wavefirst);
        }

        /// <summary>
        /// Encodes the 32000 Hz WAV from PcmToWavConvert2 without resampling.
        /// </summary>
        private void PcmToMp3Convert3(string FileFrom, string FileTo)
        {
            string wavefirst = PcmToWavConvert2(FileFrom, FileTo + ".wav");
            MP3Encoder x = new MP3Encoder();
            x.EncodeInCurrentThread(wavefirst, FileTo);
            File.Delete(wavefirst);
        }

        /// <summary>
        /// Copies the raw input to FileTo + ".pcm" and encodes that copy. The .pcm extension makes
        /// MP3Encoder pass its raw-input flags for 32000 Hz mono, so no WAV step is needed.
        /// </summary>
        private void PcmToMp3Convert4(string FileFrom, string FileTo)
        {

            FileStream fs = File.OpenRead(FileFrom);
            FileStream fw = File.OpenWrite(FileTo +".pcm");
            byte[] buffer = new byte[500000];
            int read = fs.Read(buffer, 0, buffer.Length);
                // Keeps going while a read returns data or finished is still false, so the copy
                // ends only after both a zero read and EndCopyProcess. A zero read writes nothing,
                // and each pass sleeps 10 ms.
                while(read > 0 || !finished) { 
                fw.Write(buffer, 0, read);
                Thread.Sleep(10);
                read = fs.Read(buffer, 0, buffer.Length);
            }
            fs.Close();
            fw.Close();
            MP3Encoder enc = new MP3Encoder();
            enc.EncodeInCurrentThread(FileTo + ".pcm", FileTo);
            File.Delete(FileTo + ".pcm");
        }

        /// <summary>
        /// Decodes an MP4 with Media Foundation and resamples it into a 32000 Hz, 16-bit mono WAV.
        /// </summary>
        public void Mp4ToWavConvert(string filefrom, string fileto)
        {
            using (MediaFoundationReader mediaFoundationReader = new MediaFoundationReader(filefrom))
            {
                using (var resampler = new MediaFoundationResampler(mediaFoundationReader, new WaveFormat(32000, 16, 1)))
                {
                    WaveFileWriter.CreateWaveFile(fileto, resampler);
                }
            }
        }

        /// <summary>
        /// Reports whether Media Foundation offers any AAC encode bitrate for 44100 Hz mono.
        /// WavToMp4Convert depends on that list having at least one entry.
        /// </summary>
        public static bool TestForMp4Codec()
        {
            int[] bitrates = MediaFoundationEncoder.GetEncodeBitrates(AudioSubtypes.MFAudioFormat_AAC, 44100, 1);
            return bitrates.Length != 0;
        }

        public void WavToMp4Convert(string filefrom, string fileto)
        {
            using (MediaFoundationReader mediaFoundationReader = new MediaFoundationReader(filefrom))
            {
                // Bitrates are looked up for 44100 Hz mono, which matches the WavToWavConvert
                // output that every caller passes in, and the first entry is used.
                int[] bitrates = MediaFoundationEncoder.GetEncodeBitrates(AudioSubtypes.MFAudioFormat_AAC, 44100, 1);
                MediaFoundationEncoder.EncodeToAac(mediaFoundationReader, fileto, bitrates[0]);
            }
        }

        /// <summary>
        /// Releases every waiting loop in every instance by setting the shared finished flag, then
        /// calls PCM2Wave_32bit.end_all_collects.
        /// </summary>
        public void EndCopyProcess()
        {
            finished = true;
            PCM2Wave_32bit.end_all_collects();
        }

        /// <summary>
        /// Returns the shared static flag rather than any state held by this instance.
        /// </summary>
        public bool HasEnded()
        {
            return has_ended;
        }

        /// <summary>
        /// Appends the audio data of each source WAV, in list order, to one output file whose
        /// format is taken from the first source. Every later source must have an equal WaveFormat,
        /// or an InvalidOperationException is thrown. The finally block disposes the writer so the
        /// part already written gets its header updated. An empty list creates no file.
        /// </summary>
        public static void Concatenate(string outputFile, List<string> sourceFiles)
        {
            byte[] buffer = new byte[1024];
            WaveFileWriter waveFileWriter = null;

            try
            {
                foreach (string sourceFile in sourceFiles)
                {
                    using (WaveFileReader reader = new WaveFileReader(sourceFile))
                    {
                        if (waveFileWriter == null)
                        {
                            // first time in create new Writer
                            waveFileWriter = new WaveFileWriter(outputFile, reader.WaveFormat);
                        }
                        else
                        {
                            if (!reader.WaveFormat.Equals(waveFileWriter.WaveFormat))
                            {
                                throw new InvalidOperationException("Can't concatenate WAV Files that don't share the same format");
                            }
                        }
                        int read;
                        // Copies in 1024-byte chunks until the reader returns zero at the end of
                        // that source's data.
                        while ((read = reader.Read(buffer, 0, buffer.Length)) > 0)
                        {
                            waveFileWriter.WriteData(buffer, 0, read);
                        }
                    }
                }
            }
            finally
            {
                if (waveFileWriter != null)
                {
                    waveFileWriter.Dispose();
                }
            }
        }

        /// <summary>
        /// Resets both shared flags, stores the file pair on a new instance, and runs doConversion
        /// either on a new thread, returning at once, or synchronously. On the threaded path,
        /// callers can poll HasEnded on the returned instance.
        /// </summary>
        public static CodecConvert Convert(string fileFrom, string fileTo, bool do_conversion_in_one_thread = false)
        {
            finished = false;
            has_ended = false;
            CodecConvert c = new CodecConvert();
            c.FileFrom = fileFrom;
            c.FileTo = fileTo;
            if (!do_conversion_in_one_thread)
            {
                c.superDoConversion();
            }
            else
            {
                c.doConversion();
            }
            return c;
        }

        /// <summary>
        /// Starts doConversion on a new thread, which is a foreground thread by default, so the
        /// process stays alive until the conversion returns.
        /// </summary>
        protected void superDoConversion()
        {
            Thread t = new Thread(doConversion);
            t.Start();
        }

        /// <summary>
        /// Message 2 with 100 switches the host to a percent scale. The format checks are
        /// independent ifs, so an unmatched pair still reports completion. Any exception ends
        /// with 100 and error message 4 (param 1) in place of 1.
        /// </summary>
        private void doConversion()
        {
            try
            {

            if (m_audioconvertmessage != null)
            {
                m_audioconvertmessage.Invoke(2, 100);
            }

            if (m_audioconvertmessage != null)
            {
                // Reports 30 before any work. The .wav to .mp4 path adds 60 and 90; the others
                // jump straight to 100. A .pcm to .mp3 run, for example, sends (2,100), (3,30),
                // (3,100), (1,0).
                m_audioconvertmessage.Invoke(3, 30);
            }

            if (FileFrom.ToLower().EndsWith(".pcm"))
            {
                if (FileTo.ToLower().EndsWith(".wav"))
                {
                    // This path uses the PCM2Wave_32bit variant, while doConversionFileList uses
                    // PcmToWavConvert2 for the same pair.
                    PcmToWavConvert4(FileFrom, FileTo);
                }

                if (FileTo.ToLower().EndsWith(".wma"))
                {
                    PcmToWmaConvert(FileFrom, FileTo);
                }

                if (FileTo.ToLower().EndsWith(".mp4"))
                {
                    PcmToMp4Convert(FileFrom, FileTo);
                }

                if (FileTo.ToLower().EndsWith(".mp3"))
                {
                    // Only this single-file path handles .pcm to .mp3; doConversionFileList has no
                    // MP3 branch.
                    PcmToMp3Convert4(FileFrom, FileTo);
                }
            }

            if (FileFrom.ToLower().EndsWith(".wav"))
            {
                if (FileTo.ToLower().EndsWith(".wav"))
                {
                    WavToWavConvert(FileFrom, FileTo);
                }

                if (FileTo.ToLower().EndsWith(".mp4"))
                {
                    // The input is first resampled to 44100 Hz at FileTo + ".wav", and the finally
                    // removes that file whether or not the AAC step succeeds.
                    string wavefirst = "";
                    try
                    {
                        wavefirst = WavToWavConvert(FileFrom, FileTo + ".wav");
                        if (m_audioconvertmessage != null)
                        {
                            m_audioconvertmessage.Invoke(3, 60);
                        }
                        WavToMp4Convert(wavefirst, FileTo);
                        if (m_audioconvertmessage != null)
                        {
                            m_audioconvertmessage.Invoke(3, 90);
                        }
                    }
                    finally
                    {
                        File.Delete(wavefirst);
                    }
                }
            }

            if (FileFrom.ToLower().EndsWith(".mp4") && FileTo.ToLower().EndsWith(".wav"))
                Mp4ToWavConvert(FileFrom, FileTo);

            if (m_audioconvertmessage != null)
            {
                m_audioconvertmessage.Invoke(3, 100);
            }
            if (m_audioconvertmessage != null)
            {
                m_audioconvertmessage.Invoke(1, 0);
            }

            // Set only after the completion messages, so a caller polling HasEnded sees it after
            // the callback has run.
            has_ended = true;
            }
            catch (Exception ex)
            {
                if (m_audioconvertmessage != null)
                {
                    m_audioconvertmessage.Invoke(3, 100);
                }
                if (m_audioconvertmessage != null)
                {
                    m_audioconvertmessage.Invoke(4, 1);
                }

                has_ended = true;
            }
        }

        /// <summary>
        /// Resets finished, sets has_ended to true and calls PCM2Wave_32bit.init_dll. It then
        /// starts one instance and thread per file pair, so the conversions run concurrently and
        /// share the static flags. It returns the last instance created, or null when the loop body
        /// does not run.
        /// </summary>
        public static CodecConvert ConvertMultipleFile(string[] fileFrom, string[] fileTo)
        {
            finished = false;
            has_ended = true;
            CodecConvert c = null;

            PCM2Wave_32bit.init_dll();

            for (int i = 0; i < fileFrom.Length - 1; i++)
            {
                c = new CodecConvert();
                c.FileFrom = fileFrom[i];
                c.FileTo = fileTo[i];
                c.superDoConversion();
            }
            return c;
        }


        /// <summary>
        /// Converts FileFromList[i] to FileToList[i] one after another on the calling thread. It
        /// announces the file count with message 2 and reports the zero-based index with message 3
        /// after each file; three files give (2,3), (3,0), (3,1), (3,2), (1,0). There is no try
        /// block, so an exception ends the loop and propagates without message 4 or has_ended being
        /// set.
        /// </summary>
        private void doConversionFileList()
        {
            finished = false;
            has_ended = false;
            if (m_audioconvertmessage != null)
            {
                m_audioconvertmessage.Invoke(2, FileFromList.Length);
            }

            for (int i = 0; i < FileFromList.Length; i++)
            {
                FileFrom = FileFromList[i];
                FileTo = FileToList[i];

                if (FileFrom.ToLower().EndsWith(".pcm"))
                {
                    if (FileTo.ToLower().EndsWith(".wav"))
                    {
                        PcmToWavConvert2(FileFrom, FileTo);
                    }

                    if (FileTo.ToLower().EndsWith(".wma"))
                    {
                        PcmToWmaConvert(FileFrom, FileTo);
                    }

                    if (FileTo.ToLower().EndsWith(".mp4"))
                    {
                        PcmToMp4Convert(FileFrom, FileTo);
                    }
                }

                if (FileFrom.ToLower().EndsWith(".wav"))
                {
                    if (FileTo.ToLower().EndsWith(".wav"))
                    {
                        WavToWavConvert(FileFrom, FileTo);
                    }

                    if (FileTo.ToLower().EndsWith(".mp4"))
                    {
                        // The intermediate 44100 Hz WAV is deleted only after the AAC encode
                        // returns normally.
                        string wavefirst = WavToWavConvert(FileFrom, FileTo + ".wav");
                        WavToMp4Convert(wavefirst, FileTo);
                        File.Delete(wavefirst);
                    }
                }

                if (FileFrom.ToLower().EndsWith(".mp4") && FileTo.ToLower().EndsWith(".wav"))
                    Mp4ToWavConvert(FileFrom, FileTo);

                if (m_audioconvertmessage != null)
                {
                    m_audioconvertmessage.Invoke(3, i);
                }
            }
            if (m_audioconvertmessage != null)
            {
                m_audioconvertmessage.Invoke(1, 0);
            }
            has_ended = true;

        }

    }
}
