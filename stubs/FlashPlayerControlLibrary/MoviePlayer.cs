// Stand-in for the player control library (see the README): what FlashPlayerControl and
// FlashPlayerForm share. It makes a movie's requests and paints a plain frame of what was served:
// the movie's background colour, the served images side by side, then a line for each other
// resource. It plays no sound and draws none of the movie's own art.
using System;
using System.Collections.Generic;
using System.Drawing;
using System.IO;
using System.Windows.Forms;

namespace FlashPlayerControlLibrary
{
    internal sealed class MoviePlayer
    {
        readonly Control owner;
        readonly Func<string, Stream> loadGlobal, loadRelative;
        Movie movie;
        string movieFolder;
        readonly List<Image> images = new List<Image>();
        readonly List<string> lines = new List<string>();

        public MoviePlayer(Control owner, Func<string, Stream> loadGlobal, Func<string, Stream> loadRelative)
        {
            this.owner = owner;
            this.loadGlobal = loadGlobal;
            this.loadRelative = loadRelative;
        }

        public void Put(Stream stream)
        {
            var data = new MemoryStream();
            stream.CopyTo(data);
            Load(data.ToArray(), null);
        }

        public void Open(string path)
        {
            if (path == "") Load(new byte[0], null);
            else Load(File.ReadAllBytes(path), Path.GetDirectoryName(Path.GetFullPath(path)));
        }

        void Load(byte[] data, string folder)
        {
            movie = Movie.Read(data);
            movieFolder = folder;
            images.Clear();
            lines.Clear();
            owner.Invalidate();
        }

        /// <summary>Makes the movie's requests once, on the message loop, after the caller returns.</summary>
        public void Play()
        {
            Movie playing = movie;
            var timer = new Timer { Interval = 1 };
            timer.Tick += (sender, e) =>
            {
                timer.Dispose();
                images.Clear();
                lines.Clear();
                if (playing != null)
                    foreach (string url in playing.Requests) Request(url);
                owner.Invalidate();
            };
            timer.Start();
        }

        void Request(string url)
        {
            bool relative = !Uri.IsWellFormedUriString(url, UriKind.Absolute);
            Stream stream = loadGlobal(url);
            if (stream == null && relative) stream = loadRelative(url);
            if (stream == null && relative && movieFolder != null && File.Exists(Path.Combine(movieFolder, url)))
                stream = File.OpenRead(Path.Combine(movieFolder, url));
            if (stream == null) return;
            var data = new MemoryStream();
            using (stream) stream.CopyTo(data);
            try
            {
                images.Add(Image.FromStream(data));
            }
            catch (ArgumentException)
            {
                lines.Add(url + ": " + data.Length + " bytes");
            }
        }

        public void Paint(Graphics graphics)
        {
            graphics.Clear(movie == null ? Color.White : movie.Background);
            int x = 0, y = 0;
            foreach (Image image in images)
            {
                graphics.DrawImage(image, x, 0, image.Width, image.Height);
                x += image.Width;
                y = Math.Max(y, image.Height);
            }
            foreach (string line in lines)
            {
                graphics.DrawString(line, owner.Font, Brushes.Black, 0, y);
                y += owner.Font.Height;
            }
        }

        public Bitmap Frame()
        {
            var bitmap = new Bitmap(owner.Width, owner.Height);
            using (Graphics graphics = Graphics.FromImage(bitmap)) Paint(graphics);
            return bitmap;
        }
    }
}
