// Stand-in for the imaging library's file formats. Its own format (.mim) is kept here as binary
// PGM/PPM: P5 for one band of 8 or 16 bits (maximum value above 255), P6 for three bands of 8 bits.
using System;
using System.IO;
using System.Text;

namespace AxMatrox.ActiveMIL
{
    internal class ImageFile
    {
        public int SizeX, SizeY, Bands, Depth;
        private double[] pixels;

        public double this[int band, int x, int y] { get { return pixels[(y * SizeX + x) * Bands + band]; } }

        public static ImageFile Read(string fileName)
        {
            if (!fileName.EndsWith(".mim", StringComparison.OrdinalIgnoreCase)) return ReadPicture(fileName);
            using (var stream = new BufferedStream(File.OpenRead(fileName)))
            {
                string magic = Token(stream);
                var file = new ImageFile { SizeX = int.Parse(Token(stream)), SizeY = int.Parse(Token(stream)) };
                int maximum = int.Parse(Token(stream));
                file.Bands = magic == "P6" ? 3 : magic == "P5" ? 1 : throw new InvalidDataException(fileName + ": not an image file");
                file.Depth = maximum > 255 ? 16 : 8;
                file.pixels = new double[file.SizeX * file.SizeY * file.Bands];
                for (int i = 0; i < file.pixels.Length; i++)
                    file.pixels[i] = file.Depth == 16 ? stream.ReadByte() << 8 | stream.ReadByte() : stream.ReadByte();
                return file;
            }
        }

        /// <summary>Reads a .bmp or .tif file through System.Drawing: one band when every pixel is grey.</summary>
        private static ImageFile ReadPicture(string fileName)
        {
            using (var bitmap = new System.Drawing.Bitmap(fileName))
            {
                var file = new ImageFile { SizeX = bitmap.Width, SizeY = bitmap.Height, Depth = 8, Bands = 1 };
                var colours = new System.Drawing.Color[file.SizeX * file.SizeY];
                for (int i = 0; i < colours.Length; i++) colours[i] = bitmap.GetPixel(i % file.SizeX, i / file.SizeX);
                foreach (var c in colours) if (c.R != c.G || c.G != c.B) file.Bands = 3;
                file.pixels = new double[colours.Length * file.Bands];
                for (int i = 0; i < file.pixels.Length; i++)
                {
                    var c = colours[i / file.Bands];
                    file.pixels[i] = i % file.Bands == 0 ? c.R : i % file.Bands == 1 ? c.G : c.B;
                }
                return file;
            }
        }

        private static string Token(Stream stream)
        {
            var token = new StringBuilder();
            for (int c = stream.ReadByte(); c >= 0; c = stream.ReadByte())
            {
                if (c == '#') while (c >= 0 && c != '\n') c = stream.ReadByte();
                if (char.IsWhiteSpace((char)c)) { if (token.Length > 0) break; }
                else token.Append((char)c);
            }
            return token.ToString();
        }

    }
}
