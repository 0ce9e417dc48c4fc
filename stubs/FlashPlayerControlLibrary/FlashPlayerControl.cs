// Stand-in for the player control library (see the README): the player control, with only the
// members the programs call. It reads the movie, serves its requests through the two events and
// paints a plain frame (MoviePlayer); the Flash player itself, a renderer, is not rebuilt.
using System.IO;
using System.Drawing;
using System.Windows.Forms;

namespace FlashPlayerControlLibrary
{
    public class FlashPlayerControl : Control
    {
        public enum axFlashAlignMode { axAlignModeC = 0 }
        public enum axFlashQuality { axQualityHigh = 1 }
        public enum axFlashScaleMode { axScaleModeShowAll = 0 }

        public delegate Stream OnLoadExternalResourceEventHandler(string strRelativePath);
        public delegate Stream GlobalLoadExternalResourceEventHandler(string strPath);

        /// <summary>Asked for each relative URL that GlobalLoadExternalResource left unserved.</summary>
        public event OnLoadExternalResourceEventHandler OnLoadExternalResource;
        /// <summary>Asked first for every URL the movie requests; Nothing lets the control go on.</summary>
        public event GlobalLoadExternalResourceEventHandler GlobalLoadExternalResource;

        static bool audioEnabled = true;
        readonly MoviePlayer player;
        string movie = "";

        public FlashPlayerControl()
        {
            DoubleBuffered = true;
            player = new MoviePlayer(this,
                url => GlobalLoadExternalResource == null ? null : GlobalLoadExternalResource(url),
                url => OnLoadExternalResource == null ? null : OnLoadExternalResource(url));
        }

        /// <summary>One setting for every player in the process; the stand-in plays no sound.</summary>
        public static bool GetAudioEnabled() { return audioEnabled; }
        public static void SetAudioEnabled(bool enabled) { audioEnabled = enabled; }

        public axFlashAlignMode FlashProperty_AlignMode { get; set; }
        public string FlashProperty_AllowScriptAccess { get; set; }
        public int FlashProperty_BackgroundColor { get; set; }
        public string FlashProperty_Base { get; set; }
        public string FlashProperty_BGColor { get; set; }
        public short FlashProperty_DeviceFont { get; set; }
        public short FlashProperty_EmbedMovie { get; set; }
        public string FlashProperty_FlashVars { get; set; }
        public int FlashProperty_FrameNum { get; set; }
        public short FlashProperty_Loop { get; set; }
        public short FlashProperty_Menu { get; set; }
        public string FlashProperty_MovieData { get; set; }
        public short FlashProperty_Playing { get; set; }
        public axFlashQuality FlashProperty_Quality { get; set; }
        public string FlashProperty_Quality2 { get; set; }
        public string FlashProperty_SAlign { get; set; }
        public string FlashProperty_Scale { get; set; }
        public axFlashScaleMode FlashProperty_ScaleMode { get; set; }
        public string FlashProperty_Stacking { get; set; }
        public string FlashProperty_SWRemote { get; set; }
        public string FlashProperty_WMode { get; set; }

        /// <summary>A file's path reads the movie from that file and plays it; "" leaves no movie.</summary>
        public string FlashProperty_Movie
        {
            get { return movie; }
            set
            {
                movie = value;
                player.Open(value);
                if (value != "") player.Play();
            }
        }

        /// <summary>True: a right click shows a menu whose one item, Play, plays the movie again.</summary>
        public bool StandardMenu
        {
            get { return ContextMenu != null; }
            set { ContextMenu = value ? new ContextMenu(new[] { new MenuItem("Play", (sender, e) => FlashMethod_Play()) }) : null; }
        }

        public Bitmap FrameBitmap
        {
            get { return player.Frame(); }
        }

        public void PutMovieFromStream(Stream stream) { player.Put(stream); }

        public void FlashMethod_Play() { player.Play(); }

        protected override void OnPaint(PaintEventArgs e)
        {
            player.Paint(e.Graphics);
            base.OnPaint(e);
        }
    }
}
