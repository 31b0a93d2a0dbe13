// Stand-in for the CommunicationPlatform types that the teacher program (003_Lab100GUI) implements or
// holds: only the members it uses. The real platform serves the students' PCs over the network; this
// plain stand-in serves the stand-in PC student (stubs/PcStudent) on 127.0.0.1 (Server.cs).
using System.Collections.Generic;
using System.Drawing;
using System.Runtime.InteropServices;
using System.Windows.Forms;

namespace CommunicationPlatform
{
    /// <summary>The teacher program's side, which the server calls when PC students come, go,
    /// change seat or write messages.</summary>
    public interface IServerControl
    {
        void ClientConnected(ClientEntry client);
        void ClientDisconnected(ClientEntry client);
        void IDChanged(IDataOutputCallback callback, int id);
        List<MessagingPartner> ListAllowedMessagingPartners(int student_id);
        void SendMessageTo(int student_id_from, string partner_key, string message);
        void HideMenu();
        void StartInfinityProgressBar();
        void StartBackgroundConverting(ref int lSessionID);
        void StudentClick(int lStudentIndex,
            [Optional, DefaultParameterValue(false)] bool bAutoStep,
            [Optional, DefaultParameterValue(false)] ref bool bContrBtnDown,
            [Optional, DefaultParameterValue((short)0)] ref short Shift);
    }

    /// <summary>Where the server writes its log (Server.Logger).</summary>
    public interface LocalLogger
    {
        void Log(string str);
    }

    /// <summary>One connected PC student, as the teacher program commands it. Each call reaches
    /// the student's PC.</summary>
    public interface IDataOutputCallback
    {
        int GetID();
        string GetName();
        long GetUniqueID();
        Bitmap GetThumbnail(int width, int height);
        void SetID(int id);
        void SetName(string name);
        void SetSession(int sessionId);
        void SetMediaLibrary(string path);
        void SendMessage(string message, bool showInstantly);
        void LaunchFile(string fileName, string path);
        void OpenMediaFile(string path);
        void ClearMedia();
        void Play();
        void Pause();
        void Stop();
        void StartScreenReceiving(string multicastAddress, string studentAddress, int port, Dictionary<short, string> properties);
    }

    /// <summary>A PC student as the server reports it: its commands, its address and the ID that
    /// tells one computer from another when it reconnects.</summary>
    public class ClientEntry
    {
        public IDataOutputCallback callback;
        public string my_ip;
        public long unique_id;
    }

    /// <summary>Someone a PC student may write to.</summary>
    public class MessagingPartner
    {
        public string Key { get; set; }
        public string Name { get; set; }
    }

    /// <summary>The window that shows a student's screen received over the network. No screen is
    /// received here, so it stays blank.</summary>
    public class ScreenTransferWindow : Form
    {
    }
}
