// Part of the stand-in for CommunicationPlatform, shared with the stand-in PC student (stubs/PcStudent):
// the wire protocol. One text line per call: the call's name and its arguments, separated by tabs;
// a backslash, tab or line break inside an argument is written \\, \t, \n (\r for a carriage return).
// The server listens on 127.0.0.1 only, on the port in LAB100_PC_SERVER_PORT (default 47100).
using System;
using System.Collections.Generic;
using System.Text;

namespace CommunicationPlatform
{
    internal static class Wire
    {
        internal static int Port
        {
            get
            {
                int port;
                return int.TryParse(Environment.GetEnvironmentVariable("LAB100_PC_SERVER_PORT"), out port) ? port : 47100;
            }
        }

        internal static string Join(params string[] fields)
        {
            var line = new StringBuilder();
            for (int i = 0; i < fields.Length; i++)
            {
                if (i > 0) line.Append('\t');
                foreach (char c in fields[i] ?? "")
                {
                    switch (c)
                    {
                        case '\\': line.Append("\\\\"); break;
                        case '\t': line.Append("\\t"); break;
                        case '\n': line.Append("\\n"); break;
                        case '\r': line.Append("\\r"); break;
                        default: line.Append(c); break;
                    }
                }
            }
            return line.ToString();
        }

        internal static string[] Split(string line)
        {
            var fields = new List<string>();
            var field = new StringBuilder();
            for (int i = 0; i < line.Length; i++)
            {
                char c = line[i];
                if (c == '\t')
                {
                    fields.Add(field.ToString());
                    field.Clear();
                }
                else if (c == '\\' && i + 1 < line.Length)
                {
                    char e = line[++i];
                    field.Append(e == 't' ? '\t' : e == 'n' ? '\n' : e == 'r' ? '\r' : e);
                }
                else
                {
                    field.Append(c);
                }
            }
            fields.Add(field.ToString());
            return fields.ToArray();
        }
    }
}
