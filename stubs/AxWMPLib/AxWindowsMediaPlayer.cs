// Stand-in for the Windows Media Player ActiveX control (AxWMPLib.AxWindowsMediaPlayer) and the WMPLib
// types that Lab100's VideoPlaybackWindow reaches through it. The player is a renderer that is not to be
// had here, so this is a plain control: it keeps the URL, takes play/pause/stop through Ctlcontrols,
// reports the media's name through currentMedia, and draws that name and the play state. It plays nothing.
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace WMPLib
{
    /// <summary>The transport controls of the player.</summary>
    public interface IWMPControls
    {
        void play();
        void pause();
        void stop();
    }

    /// <summary>The media item that the player holds.</summary>
    public interface IWMPMedia
    {
        string name { get; }
    }
}

namespace AxWMPLib
{
    public class AxWindowsMediaPlayer : Control, ISupportInitialize, WMPLib.IWMPControls
    {
        private string url = "";
        private string state = "";
        private Media media;

        public AxWindowsMediaPlayer()
        {
            BackColor = Color.Black;
            ForeColor = Color.White;
            SetStyle(ControlStyles.ResizeRedraw | ControlStyles.OptimizedDoubleBuffer, true);
        }

        /// <summary>The media file or address; setting it loads the media and starts it, as the player's autoStart does.</summary>
        public string URL
        {
            get { return url; }
            set
            {
                url = value ?? "";
                media = url.Length == 0 ? null : new Media(url);
                state = media == null ? "" : "Playing";
                Invalidate();
            }
        }

        public WMPLib.IWMPControls Ctlcontrols { get { return this; } }
        public WMPLib.IWMPMedia currentMedia { get { return media; } }

        public string uiMode { get; set; } = "full";
        public bool enableContextMenu { get; set; } = true;
        public bool windowlessVideo { get; set; }

        /// <summary>The ActiveX state that the designer stores in the form's resources; kept, not read.</summary>
        public AxHost.State OcxState { get; set; }

        void WMPLib.IWMPControls.play() { SetState("Playing"); }
        void WMPLib.IWMPControls.pause() { SetState("Paused"); }
        void WMPLib.IWMPControls.stop() { SetState("Stopped"); }

        private void SetState(string s)
        {
            if (media == null) return;
            state = s;
            Invalidate();
        }

        void ISupportInitialize.BeginInit() { }
        void ISupportInitialize.EndInit() { }

        protected override void OnPaint(PaintEventArgs e)
        {
            base.OnPaint(e);
            if (media == null) return;
            using (var brush = new SolidBrush(ForeColor))
            using (var format = new StringFormat { Alignment = StringAlignment.Center, LineAlignment = StringAlignment.Center })
                e.Graphics.DrawString(media.name + Environment.NewLine + state, Font, brush, ClientRectangle, format);
        }

        private sealed class Media : WMPLib.IWMPMedia
        {
            private readonly string url;

            internal Media(string url)
            {
                this.url = url;
            }

            /// <summary>The file name without its extension, as the player names media that carry no title.</summary>
            public string name
            {
                get
                {
                    string p = url.TrimEnd('\\', '/');
                    int slash = p.LastIndexOfAny(new[] { '\\', '/' });
                    string file = slash < 0 ? p : p.Substring(slash + 1);
                    int dot = file.LastIndexOf('.');
                    return dot > 0 ? file.Substring(0, dot) : file;
                }
            }
        }
    }
}
