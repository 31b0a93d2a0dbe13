// Stand-in for ScreenTransfer.Server, which broadcasts the teacher's screen to the students' PCs on a
// multicast address. A broadcaster to other machines is not rebuilt: this plain stand-in sends nothing
// and only traces the broadcast it was asked for.
//
// Server is declared inside a standard module (a VB Module, as the attribute marks it), so that Visual
// Basic finds it as ScreenTransfer.Server but ranks it below the types of imported namespaces: in
// 003_Lab100GUI/src/frmDigiLab.5.vb, which imports both CommunicationPlatform and ScreenTransfer, an
// unqualified Server then means CommunicationPlatform.Server, as that file's calls need.
using System.Collections.Generic;
using System.Diagnostics;
using System.Linq;
using Microsoft.VisualBasic.CompilerServices;

namespace ScreenTransfer
{
    [StandardModule]
    public static class ScreenTransferModule
    {
        public class Server
        {
            public void Start(string multicastAddress, bool broadcastScreen, Dictionary<short, string> properties)
            {
                string props = properties == null ? "" : string.Join(",", properties.Select(p => p.Key + "=" + p.Value));
                Trace.WriteLine("ScreenTransfer stand-in: screen broadcast " + broadcastScreen + " to " + multicastAddress + " (" + props + ") not sent");
            }
        }
    }
}
