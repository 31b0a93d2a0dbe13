/*
 * Converts WAV, WMA and MP3 files to WAV, WMA or MP3, optionally resampling to 32000 Hz, 16-bit
 * mono under the Resample_to_MSU_format flag. Convert stores the request on a new instance and
 * runs doConversion on a new thread or inline. doConversion classifies both files by extension and
 * copies the file unchanged when the formats match and no resampling is asked for. Otherwise it
 * opens an NAudio reader and writes the target through a WMA writer, CreateWaveFile, or MP3Encoder
 * with an intermediate WAV. Progress, completion and failure go to the static
 * m_audioconvertmessage callback using the codes on AudioConverterMessage, and
 * CombineMonosToStereo is a separate static helper.
 */
using System;
using System.Linq;
using NAudio.Wave;
using NAudio.WindowsMediaFormat;
using System.Windows.Forms;
using NAudio;
using System.Threading;
using System.IO;

namespace AudioConvert
{ 
    /// <summary>
    /// Progress callback codes as used here: 2 announces the total (bytes, or 100 for a percent
    /// scale), 3 reports the position reached on that scale, 1 signals completion, and 4 with 1 is
    /// sent on failure (both copy attempts in FileCopy fail, the source or the MP3 output is missing).
    /// </summary>
    public delegate void AudioConverterMessage(int msg, int param);

    /// <summary>
    /// Input and output classes, derived in doConversion only from the file extension. The value
    /// none is never assigned there.
    /// </summary>
    public enum FileFormat
    {
        none = 0,
        wav = 1,
        wma = 2,
        mp3 = 3
    }

    /// <summary>
    /// Thrown by doConversion for an extension other than wav, wma or mp3, after the existence
    /// check and before the source is opened.
    /// </summary>
    public class UnrecognisedFileFormatException : Exception
    {
        public UnrecognisedFileFormatException() { }
        public UnrecognisedFileFormatException(string message) : base(message) { }
        public UnrecognisedFileFormatException(string message, Exception inner) : base(message, inner) { }
    }
    

    public class Converter
    {
        /// <summary>
        /// Shared by all Converter instances and separate from CodecConvert's callback of the same
        /// name.
        /// </summary>
        public static AudioConverterMessage m_audioconvertmessage;

        private string FileFrom;
        private string FileTo;
        /// <summary>
        /// When true, equal extensions no longer lead to a plain copy. The WAV path and the
        /// non-WAV-to-MP3 path then resample to 32000 Hz, 16-bit mono.
        /// </summary>
        private bool Resample_to_MSU_format;
        /// <summary>
        /// Kilobits per second, and Convert always overwrites this default. The WMA path maps it to
        /// a profile, and the MP3 path passes it to the encoder.
        /// </summary>
        int Bitrate = 128;

        public static void Convert(string fileFrom, string fileTo, bool resample_to_MSU_format, bool convert_in_one_thread, int bitrate)
        {
            Converter x = new Converter();
            x.FileFrom = fileFrom;
            x.FileTo = fileTo;
            x.Resample_to_MSU_format = resample_to_MSU_format;
            x.Bitrate = bitrate;

            if (!convert_in_one_thread)
            {
                Thread t = new Thread(x.doConversion);
                t.Start();
            }
            else
            {
                x.doConversion();
            }
        }

        /// <summary>
        /// Builds a stereo WAV by interleaving two mono 16-bit sources sample by sample, left
        /// first, and stops at the end of the shorter one. The output header is fixed at 32000 Hz,
        /// 16-bit stereo, whatever the inputs declare.
        /// </summary>
        public static void CombineMonosToStereo(string fileLeft, string fileRight, string fileOut)
        {
            WaveFormat waveFormat = new WaveFormat(32000, 16, 2);

            WaveFileWriter waveFileWriter = null;

            WaveFileReader left = new WaveFileReader(fileLeft);
            WaveFileReader right = new WaveFileReader(fileRight);
            waveFileWriter = new WaveFileWriter(fileOut, waveFormat);

            int bytesToRead = 1024;
            byte[] left1 = new byte[bytesToRead];
            byte[] right1 = new byte[bytesToRead];
            byte[] output1 = new byte[bytesToRead *2];
            bool finished = false;

            while (!finished)
            {
                int bytesLeft = left.Read(left1, 0, bytesToRead);
                int bytesRight = right.Read(right1, 0, bytesToRead);

                int bytesToWrite = Math.Min(bytesLeft, bytesRight);
                // A zero count from either reader marks the end. The write below then writes zero
                // bytes and the loop exits.
                if (bytesToWrite == 0)
                {
                    finished = true;
                }

                // Each 2-byte sample at input offset i goes to output offset 2*i (left) and 2*i+2
                // (right). So i = 0 fills bytes 0-3 and i = 2 fills bytes 4-7, and the output
                // holds twice bytesToWrite bytes.
                for (int i = 0; i < bytesToWrite; i=i+2)
                {
                    output1[2 * i] = left1[i];
                    output1[2 * i + 1] = left1[i + 1];
                    output1[2 * i + 2] = right1[i];
                    output1[2 * i + 3] = right1[i + 1];
                }

                waveFileWriter.Write(output1, 0, bytesToWrite * 2);
            }
            waveFileWriter.Close();
            left.Close();
            right.Close();
        }

        /// <summary>
        /// If the source is missing this sends error message 4 and returns.
        /// </summary>
        private void doConversion()
        {
            if (!File.Exists(FileFrom))
            {
                if (m_audioconvertmessage != null)
                {
                    m_audioconvertmessage.Invoke(4, 1);
                }
                return;
            }

            string fileFrom = FileFrom;
            string fileTo = FileTo;
            bool resample_to_MSU_format = Resample_to_MSU_format;

            FileFormat ExtensionFrom;
            FileFormat ExtensionTo;

            NAudio.Wave.WaveStream waveStream = null;

            if (fileFrom.ToLower().EndsWith(".wav"))
            {
                ExtensionFrom = FileFormat.wav;
            }
            else if (fileFrom.ToLower().EndsWith(".wma"))
            {
                ExtensionFrom = FileFormat.wma;
            }
            else if (fileFrom.ToLower().EndsWith(".mp3"))
            {
                ExtensionFrom = FileFormat.mp3;
            }
            else
            {
                throw new UnrecognisedFileFormatException("AudioConvert supports only wav, wma and mp3 formats for input!");
            }

            if (fileTo.ToLower().EndsWith(".wav"))
            {
                ExtensionTo = FileFormat.wav;
            }
            else if (fileTo.ToLower().EndsWith(".wma"))
            {
                ExtensionTo = FileFormat.wma;
            }
            else if (fileTo.ToLower().EndsWith(".mp3"))
            {
                ExtensionTo = FileFormat.mp3;
            }
            else
            {
                throw new UnrecognisedFileFormatException("AudioConvert supports only wav and wma formats for output!");
            }

            // Matching extensions without resampling need no decoding, so the bytes are copied and
            // FileCopy sends the messages.
            if ((ExtensionFrom == ExtensionTo) && !Resample_to_MSU_format)
            {
                FileCopy(fileFrom, fileTo);
                return;
            }

            try
            {
                if (ExtensionFrom == FileFormat.wav)
                {
                    waveStream = new WaveFileReader(fileFrom);
                }
                else if (ExtensionFrom == FileFormat.mp3)
                {
                    waveStream = new Mp3FileReader(fileFrom);
                }
                else if (ExtensionFrom == FileFormat.wma)
                {
                    waveStream = new WMAFileReader(fileFrom);
                }
                else
                {
                    return;
                }
            }
            catch (EndOfStreamException ex)
            {
                // If the reader runs off the end of the file while opening it, a message box is
                // shown and the method returns without sending message 1 or 4.
                MessageBox.Show("Couldn't read end of the file "+fileFrom);
                return;
            }

            if (ExtensionTo == FileFormat.wma)
            {
                NAudio.WindowsMediaFormat.IWMProfile profile = null;

                Guid profile64 = new Guid("{407B9450-8BDC-4ee5-88B8-6F527BD941F2}");
                Guid profile128 = new Guid("{1FC81930-61F2-436f-9D33-349F2A1C0F10}");
                Guid profile32 = new Guid("{09BB5BC4-3176-457f-8DD6-3CD919123E2D}");

                // Bitrate picks the profile: 64 uses profile32, 128 uses profile128, and 192 or
                // any other value uses profile64.
                Guid profileNow = profile64;
                if (Bitrate == 64)
                {
                    profileNow = profile32;
                }
                if (Bitrate == 128)
                {
                    profileNow = profile128;
                }
                if (Bitrate == 192)
                {
                    profileNow = profile64;
                }
                NAudio.WindowsMediaFormat.WM.ProfileManager.LoadProfileByID(ref profileNow, out profile);
                // The writer is declared as 32000 Hz mono, and the resampler below delivers 32000
                // Hz, 16-bit mono to match it.
                NAudio.WindowsMediaFormat.WmaWriter WMAwriter = new NAudio.WindowsMediaFormat.WmaWriter(new FileStream(fileTo, FileMode.Create), new WaveFormat(32000, 1), profile);
                MediaFoundationResampler resampler = new MediaFoundationResampler(waveStream, new WaveFormat(32000, 16, 1));
                using (WMAwriter)
                {
                    // Reads about one twentieth of the source length at a time, kept even to match
                    // the 2-byte samples of the 16-bit mono output. A 1,000,000-byte source gives
                    // 50001, then 50002.
                    int bytesToRead = (int)(waveStream.Length / 20) + 1;
                    if (bytesToRead % 2 == 1)
                    {
                        bytesToRead++;
                    }

                    byte[] byteArray = null;
                    int bytesread = 0;

                    byteArray = new byte[bytesToRead];

                    bytesread = resampler.Read(byteArray, 0, bytesToRead);
                    // This branch sends no progress messages, only the completion message after
                    // the if chain.
                    while (bytesread > 0)
                    {
                        WMAwriter.Write(byteArray, 0, bytesread);
                        bytesread = resampler.Read(byteArray, 0, bytesToRead);
                    }
                }
            }
            else if (ExtensionTo == FileFormat.wav)
            {
                WaveFormat waveFormat = new WaveFormat(32000, 16, 1);
                if (!resample_to_MSU_format)
                {
                    // Without resampling, the stream is converted to its own format, so
                    // CreateWaveFile rewrites the source with its format unchanged.
                    WaveFormatConversionStream stream = new WaveFormatConversionStream(waveStream.WaveFormat, waveStream);
                    CreateWaveFile(fileTo, stream);
                }
                else
                {
                    MediaFoundationResampler resampler = new MediaFoundationResampler(waveStream, waveFormat);
                    if (m_audioconvertmessage != null)
                    {
                        // Announces the source length in bytes as the progress total before
                        // CreateWaveFile starts reporting positions.
                        m_audioconvertmessage.Invoke(2, (int)waveStream.Length);
                    }
                    CreateWaveFile(fileTo, resampler);
                    waveStream.Close();
                }
            }
            else if (ExtensionTo == FileFormat.mp3)
            {
                MP3Encoder encoder = new MP3Encoder();
                // A WAV source is handed to the encoder directly, so for it the resample flag has
                // no effect and no temporary file is made.
                string IntermediateFile = fileFrom;

                if (ExtensionFrom != FileFormat.wav)
                {
                    WaveFormat waveFormat = new WaveFormat(32000, 16, 1);
                    WaveFileWriter writer;
                    WaveFormatConversionStream stream;

                    // The temporary WAV at fileTo + ".tmp" is written in the source's own format,
                    // or in 32000 Hz, 16-bit mono when resampling.
                    if (!resample_to_MSU_format)
                    {
                        writer = new WaveFileWriter(new FileStream(fileTo + ".tmp", FileMode.Create), waveStream.WaveFormat);
                        stream = new WaveFormatConversionStream(waveStream.WaveFormat, waveStream);
                    }
                    else
                    {
                        writer = new WaveFileWriter(new FileStream(fileTo + ".tmp", FileMode.Create), waveFormat);
                        stream = new WaveFormatConversionStream(waveFormat, waveStream);
                    }

                    using (writer)
                    {
                        // Reads one tenth of the source length per pass, and position grows by
                        // that block size each time. With a 1,000,000-byte source the reports are
                        // 100000, 200000 and so on.
                        long bytesToRead = waveStream.Length / 10;
                        long position = 0;
                        byte[] byteArray = null;
                        int bytesread = 0;

                        if (m_audioconvertmessage != null)
                        {
                            m_audioconvertmessage.Invoke(2, (int)waveStream.Length);
                        }

                        byteArray = new byte[bytesToRead];

                        bytesread = stream.Read(byteArray, 0, (int)bytesToRead);
                        while (bytesread > 0)
                        {
                            writer.Write(byteArray, 0, bytesread);
                            bytesread = stream.Read(byteArray, 0, (int)bytesToRead);

                            position += bytesToRead;
                            if (m_audioconvertmessage != null)
                            {
                                m_audioconvertmessage.Invoke(3, (int)position);
                            }
                        }
                    }
                    writer.Close();
                    // From here on the encoder reads the temporary file, which the .tmp check
                    // below deletes after encoding.
                    IntermediateFile = fileTo + ".tmp";
                }

                // Encodes at Bitrate with constant bitrate and fast mode.
                encoder.EncodeInCurrentThread(IntermediateFile, fileTo, Bitrate, false, true);
                if (IntermediateFile.EndsWith(".tmp"))
                {
                    File.Delete(IntermediateFile);
                }

                // Completion is reported only after the output file exists on disk; an encoder
                // that has ended without writing it is reported as error 4.
                while ( !File.Exists(fileTo) && encoder.Working)
                {
                    Thread.Sleep(10);
                }
                if (!File.Exists(fileTo))
                {
                    if (m_audioconvertmessage != null)
                    {
                        m_audioconvertmessage.Invoke(4, 1);
                    }
                    return;
                }
            }
            else
            {
                throw new UnrecognisedFileFormatException("Unexplained conversion format error.");
            }

            // Reached by every branch that finished writing; the early returns above skip it.
            if (m_audioconvertmessage != null)
            {
                m_audioconvertmessage.Invoke(1, 0);
            }
        }

        /// <summary>
        /// Copies the file in about twenty chunks, reporting the total with message 2 and the
        /// running byte count with message 3. Any exception abandons this attempt in favour of
        /// File.Copy with overwrite. If that also fails, message 4 with 1 is sent.
        /// </summary>
        public void FileCopy(string from, string to)
        {
            try
            {
            Stream fi = null, fo = null;
            long Bytes = 1024;

            fi = new FileStream(from, FileMode.Open, FileAccess.Read, FileShare.ReadWrite);
            fo = new FileStream(to, FileMode.Create, FileAccess.Write, FileShare.Read);

            // The chunk size is one twentieth of the length plus one. A 1,000,000-byte file is
            // read as 19 chunks of 50001 bytes and one of 49981, and an empty file gets a 1-byte
            // buffer and a single zero read.
            Bytes = fi.Length / 20 + 1;

            if (m_audioconvertmessage != null)
            {
                m_audioconvertmessage.Invoke(2, (int)fi.Length);
            }

            byte[] bytes = new byte[Bytes];
            int ItemsRead = 0;
            int BytesRead = 0;

            while ((BytesRead = fi.Read(bytes, 0, (int)Bytes)) > 0)
            {
                fo.Write(bytes, 0, BytesRead);
                ItemsRead = ItemsRead + BytesRead;

                if (m_audioconvertmessage != null)
                {
                    m_audioconvertmessage.Invoke(3, ItemsRead);
                }
            }

            fo.Flush();

            fi.Close();
            fo.Close();

                if (m_audioconvertmessage != null)
                {
                    m_audioconvertmessage.Invoke(1, 0);
                }
                return;
            }
            catch { ;}

            try
            {
                File.Copy(from, to,true);
                if (m_audioconvertmessage != null)
                {
                    m_audioconvertmessage.Invoke(1, 0);
                }
                return;
            }
            catch { ;}

            if (m_audioconvertmessage != null)
            {
                m_audioconvertmessage.Invoke(4, 1);
            }
        }

        /// <summary>
        /// Writes sourceProvider to a WAV in its own format, in blocks of four seconds of audio,
        /// and stops at the first zero-byte read. After each block it reports the cumulative byte
        /// count with message 3, before the 2 GB check.
        /// </summary>
        private static void CreateWaveFile(string filename, IWaveProvider sourceProvider)
        {
            using (WaveFileWriter writer = new WaveFileWriter(filename, sourceProvider.WaveFormat))
            {
                long pos = 0;
                int blockSize = sourceProvider.WaveFormat.AverageBytesPerSecond * 4;
                byte[] buffer = new byte[blockSize];
                while (true)
                {
                    int bytesRead = sourceProvider.Read(buffer, 0, buffer.Length);
                    if (bytesRead == 0) break;

                    pos = pos + bytesRead;
                    if (m_audioconvertmessage != null)
                    {
                        m_audioconvertmessage.Invoke(3, (int)pos);
                    }

                    if (pos > int.MaxValue)
                        throw new InvalidOperationException("WAV File cannot be greater than 2GB. " +
                                "Check that sourceProvider is not an endless stream.");
                    writer.Write(buffer, 0, bytesRead);
                }
            }
        }
    }
}
