// Stand-in for the imaging library's file formats. Its own format (.mim) is kept here as binary
// PGM/PPM: P5 for one band of 8 or 16 bits (maximum value above 255), P6 for three bands of 8 bits.
// Other files (.bmp, .tif, .png, .jpg) are read and written through System.Drawing.
using System;
using System.Drawing;
using System.Drawing.Imaging;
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
            if (!Path.GetExtension(fileName).Equals(".mim", StringComparison.OrdinalIgnoreCase)) return ReadPicture(fileName);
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

        private static ImageFile ReadPicture(string fileName)
        {
            using (var bitmap = new Bitmap(fileName))
            {
                bool grey = (bitmap.PixelFormat & PixelFormat.Indexed) != 0 || bitmap.PixelFormat == PixelFormat.Format16bppGrayScale;
                var file = new ImageFile { SizeX = bitmap.Width, SizeY = bitmap.Height, Bands = grey ? 1 : 3, Depth = 8 };
                file.pixels = new double[file.SizeX * file.SizeY * file.Bands];
                for (int y = 0; y < file.SizeY; y++)
                    for (int x = 0; x < file.SizeX; x++)
                    {
                        var color = bitmap.GetPixel(x, y);
                        int i = (y * file.SizeX + x) * file.Bands;
                        if (grey) file.pixels[i] = color.R;
                        else { file.pixels[i] = color.R; file.pixels[i + 1] = color.G; file.pixels[i + 2] = color.B; }
                    }
                return file;
            }
        }

        public static void Write(string fileName, int sizeX, int sizeY, int bands, int depth, Func<int, int, int, double> pixel)
        {
            if (!Path.GetExtension(fileName).Equals(".mim", StringComparison.OrdinalIgnoreCase))
            {
                using (var bitmap = new Bitmap(sizeX, sizeY))
                {
                    for (int y = 0; y < sizeY; y++)
                        for (int x = 0; x < sizeX; x++)
                        {
                            Func<int, int> c = b => (int)Math.Max(0, Math.Min(255, pixel(Math.Min(b, bands - 1), x, y)));
                            bitmap.SetPixel(x, y, Color.FromArgb(c(0), c(1), c(2)));
                        }
                    bitmap.Save(fileName);
                }
                return;
            }
            bool wide = depth > 8;
            using (var stream = new BufferedStream(File.Create(fileName)))
            {
                var header = Encoding.ASCII.GetBytes((bands == 3 ? "P6" : "P5") + "\n" + sizeX + " " + sizeY + "\n" + (wide ? 65535 : 255) + "\n");
                stream.Write(header, 0, header.Length);
                for (int y = 0; y < sizeY; y++)
                    for (int x = 0; x < sizeX; x++)
                        for (int b = 0; b < (bands == 3 ? 3 : 1); b++)
                        {
                            int value = (int)Math.Max(0, Math.Min(wide ? 65535 : 255, Math.Round(pixel(b, x, y))));
                            if (wide) stream.WriteByte((byte)(value >> 8));
                            stream.WriteByte((byte)value);
                        }
            }
        }
    }
}
