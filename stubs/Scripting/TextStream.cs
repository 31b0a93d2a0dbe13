// Stand-in for the COM scripting runtime's TextStream (interop assembly Interop.Scripting, namespace
// Scripting): only the members that Lab100's code calls. Unicode streams are UTF-16 little endian with
// a byte order mark at the start of the file; ANSI streams use this system's default code page.
using System;
using System.IO;
using System.Text;

namespace Scripting
{
    public class TextStream
    {
        private StreamReader reader;
        private StreamWriter writer;

        internal TextStream(FileStream stream, IOMode mode, Tristate format)
        {
            Encoding encoding;
            if (format == Tristate.TristateTrue)
                encoding = new UnicodeEncoding(false, true);
            else
            {
                encoding = Encoding.Default;
                if (encoding.CodePage == 65001) encoding = new UTF8Encoding(false);
            }
            if (mode == IOMode.ForReading)
                reader = new StreamReader(stream, encoding, false);
            else
            {
                writer = new StreamWriter(stream, encoding);
                writer.NewLine = "\r\n";
                writer.AutoFlush = true;
            }
        }

        private StreamReader Reader
        {
            get
            {
                if (reader == null) throw new IOException("Bad file mode");
                return reader;
            }
        }

        private StreamWriter Writer
        {
            get
            {
                if (writer == null) throw new IOException("Bad file mode");
                return writer;
            }
        }

        public bool AtEndOfStream
        {
            get { return Reader.EndOfStream; }
        }

        /// <summary>The rest of the file; at the end of the file (an empty file too) it fails.</summary>
        public string ReadAll()
        {
            if (Reader.EndOfStream) throw new EndOfStreamException("Input past end of file");
            return Reader.ReadToEnd();
        }

        /// <summary>The next line without its end; past the end of the file it fails.</summary>
        public string ReadLine()
        {
            string line = Reader.ReadLine();
            if (line == null) throw new EndOfStreamException("Input past end of file");
            return line;
        }

        public void Write(string Text)
        {
            Writer.Write(Text);
        }

        public void WriteLine(string Text = "")
        {
            Writer.WriteLine(Text);
        }

        public void Close()
        {
            if (reader != null) reader.Dispose();
            if (writer != null) writer.Dispose();
            reader = null;
            writer = null;
        }
    }
}
