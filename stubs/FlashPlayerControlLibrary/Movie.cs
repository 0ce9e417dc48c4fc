// Stand-in for the player control library (see the README): what it reads of a SWF movie.
// It renders nothing of the movie's art: it keeps the background colour and the URLs that the
// movie's DoAction tags request with ActionGetURL.
using System.Collections.Generic;
using System.Drawing;
using System.IO;
using System.IO.Compression;
using System.Text;

namespace FlashPlayerControlLibrary
{
    internal sealed class Movie
    {
        public Color Background = Color.White;
        public readonly List<string> Requests = new List<string>();

        /// <summary>Reads a SWF file's bytes; null where they are not a SWF or are cut short.</summary>
        public static Movie Read(byte[] data)
        {
            if (data.Length < 8 || data[1] != 'W' || data[2] != 'S' || (data[0] != 'F' && data[0] != 'C'))
                return null;
            Stream body = new MemoryStream(data, 8, data.Length - 8);
            if (data[0] == 'C')
            {
                body.Position = 2; // the zlib header; DeflateStream reads the raw data after it
                body = new DeflateStream(body, CompressionMode.Decompress);
            }
            try
            {
                return ReadBody(new BinaryReader(body));
            }
            catch (EndOfStreamException) { return null; }
            catch (InvalidDataException) { return null; }
        }

        static Movie ReadBody(BinaryReader reader)
        {
            var movie = new Movie();
            int rectBits = reader.ReadByte() >> 3;
            Take(reader, (5 + 4 * rectBits + 7) / 8 - 1); // the rest of the frame RECT
            Take(reader, 4); // frame rate and frame count
            while (true)
            {
                int codeAndLength = reader.ReadUInt16();
                int code = codeAndLength >> 6, length = codeAndLength & 0x3F;
                if (length == 0x3F) length = reader.ReadInt32();
                byte[] tag = Take(reader, length);
                if (code == 0) return movie; // End
                if (code == 9) movie.Background = Color.FromArgb(tag[0], tag[1], tag[2]); // SetBackgroundColor
                if (code == 12) ReadActions(new BinaryReader(new MemoryStream(tag)), movie.Requests); // DoAction
            }
        }

        static void ReadActions(BinaryReader reader, List<string> requests)
        {
            for (int code = reader.ReadByte(); code != 0; code = reader.ReadByte())
            {
                if (code < 0x80) continue;
                byte[] record = Take(reader, reader.ReadUInt16());
                if (code == 0x83) requests.Add(Encoding.UTF8.GetString(record).Split('\0')[0]); // ActionGetURL: url, target
            }
        }

        static byte[] Take(BinaryReader reader, int count)
        {
            if (count < 0) throw new EndOfStreamException();
            byte[] bytes = reader.ReadBytes(count);
            if (bytes.Length != count) throw new EndOfStreamException();
            return bytes;
        }
    }
}
