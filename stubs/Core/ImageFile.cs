// Stand-in for the imaging library's file formats. Its own format (.mim) is kept here as binary
// PGM/PPM: P5 for one band of 8 or 16 bits (maximum value above 255), P6 for three bands of 8 bits.
// BMP and TIFF files are read and written through System.Drawing.
using System;
using System.Drawing;
using System.Drawing.Imaging;
using System.IO;
using System.Runtime.InteropServices;
using System.Text;
using Matrox.ActiveMIL;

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

        /// <summary>Writes the image in the format given: the library's own (PGM/PPM), BMP or TIFF.</summary>
        public static void Write(string fileName, AxMImage image, ImFileFormatConstants format)
        {
            int bands = image.NumberOfBands == 3 ? 3 : 1;
            if (format == ImFileFormatConstants.M_BMP || format == ImFileFormatConstants.M_TIFF)
            {
                // Only BMP keeps a grey palette here; TIFF is written in colour and reads back grey.
                var pixelFormat = bands == 1 && format == ImFileFormatConstants.M_BMP ? PixelFormat.Format8bppIndexed : PixelFormat.Format24bppRgb;
                using (var bitmap = new Bitmap(image.SizeX, image.SizeY, pixelFormat))
                {
                    if (pixelFormat == PixelFormat.Format8bppIndexed)
                    {
                        var palette = bitmap.Palette;
                        for (int i = 0; i < 256; i++) palette.Entries[i] = Color.FromArgb(i, i, i);
                        bitmap.Palette = palette;
                    }
                    int channels = pixelFormat == PixelFormat.Format8bppIndexed ? 1 : 3;
                    var bits = bitmap.LockBits(new Rectangle(0, 0, image.SizeX, image.SizeY), ImageLockMode.WriteOnly, pixelFormat);
                    var row = new byte[bits.Stride];
                    for (int y = 0; y < image.SizeY; y++)
                    {
                        for (int x = 0; x < image.SizeX; x++)
                            for (int c = 0; c < channels; c++)
                                row[x * channels + c] = Byte(image, channels == 1 || bands == 1 ? 0 : 2 - c, x, y);
                        Marshal.Copy(row, 0, bits.Scan0 + y * bits.Stride, bits.Stride);
                    }
                    bitmap.UnlockBits(bits);
                    bitmap.Save(fileName, format == ImFileFormatConstants.M_BMP ? ImageFormat.Bmp : ImageFormat.Tiff);
                }
                return;
            }
            bool wide = bands == 1 && image.DataDepth > 8;
            using (var stream = new BufferedStream(File.Create(fileName)))
            {
                var header = Encoding.ASCII.GetBytes((bands == 3 ? "P6" : "P5") + "\n" + image.SizeX + " " + image.SizeY + "\n" + (wide ? 65535 : 255) + "\n");
                stream.Write(header, 0, header.Length);
                for (int y = 0; y < image.SizeY; y++)
                    for (int x = 0; x < image.SizeX; x++)
                        for (int b = 0; b < bands; b++)
                        {
                            int value = (int)Math.Max(0, Math.Min(wide ? 65535 : 255, image[b, x, y]));
                            if (wide) stream.WriteByte((byte)(value >> 8));
                            stream.WriteByte((byte)value);
                        }
            }
        }

        private static byte Byte(AxMImage image, int band, int x, int y)
        {
            return (byte)Math.Max(0, Math.Min(255, image[band, x, y]));
        }
    }
}
