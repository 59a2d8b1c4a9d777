// Stand-in for the imaging library's AVI file handler: writes image buffers as frames of a plain
// uncompressed AVI file (RIFF: 8-bit grey frames with a grey palette, or 24-bit colour frames) and
// reads them back. An image may be named by the Name of a form's image control.
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Runtime.InteropServices;
using System.Text;
using System.Windows.Forms;
using AxMatrox.ActiveMIL;

namespace Matrox.ActiveMIL
{
    public enum AVIFileFormatConstants
    {
        M_AVI_FILE = 1,
        M_AVI_UNCOMPRESSED = M_AVI_FILE,
    }

    public enum AVIOpenOperationConstants
    {
        M_READ = 1,
        M_APPEND = 2,
    }

    public interface IAVIFileHandler
    {
        void Open(string FileName, AVIFileFormatConstants FileFormat, AVIOpenOperationConstants Operation);
        void Write(object Image, double FrameRate);
        void Read(object Image, int FrameIndex, int NumberOfFrames);
        void Close();
    }

    [ProgId("MIL.AVIFIleHandler")]
    public class MAVIFileHandlerClass : IAVIFileHandler
    {
        private string fileName;
        private AviFile file;

        /// <summary>Opens the file for reading, or for writing frames after those it already holds.</summary>
        public void Open(string FileName, AVIFileFormatConstants FileFormat, AVIOpenOperationConstants Operation)
        {
            fileName = FileName;
            file = Operation == AVIOpenOperationConstants.M_READ || File.Exists(FileName) ? AviFile.Read(FileName) : new AviFile();
            file.ReadOnly = Operation == AVIOpenOperationConstants.M_READ;
        }

        /// <summary>Adds the image as the next frame (the first sets the size); the file takes the last rate given.</summary>
        public void Write(object Image, double FrameRate)
        {
            var image = Resolve(Image);
            if (file.Frames.Count == 0) { file.SizeX = image.SizeX; file.SizeY = image.SizeY; file.Bands = image.NumberOfBands == 3 ? 3 : 1; }
            if (FrameRate > 0) file.FrameRate = FrameRate;
            var frame = new byte[file.FrameBytes];
            for (int y = 0; y < Math.Min(file.SizeY, image.SizeY); y++)
                for (int x = 0; x < Math.Min(file.SizeX, image.SizeX); x++)
                    for (int c = 0; c < file.Bands; c++)
                        frame[file.Offset(x, y, c)] = (byte)Math.Max(0, Math.Min(255, image[file.Bands == 3 ? 2 - c : 0, x, y]));
            file.Frames.Add(frame);
        }

        /// <summary>Reads frames from FrameIndex on into the image (the later frames over the earlier).</summary>
        public void Read(object Image, int FrameIndex, int NumberOfFrames)
        {
            var image = Resolve(Image);
            for (int i = FrameIndex; i < FrameIndex + NumberOfFrames && i < file.Frames.Count; i++)
            {
                var frame = file.Frames[i];
                for (int b = 0; b < image.NumberOfBands; b++)
                    for (int y = 0; y < Math.Min(file.SizeY, image.SizeY); y++)
                        for (int x = 0; x < Math.Min(file.SizeX, image.SizeX); x++)
                            image[b, x, y] = frame[file.Offset(x, y, file.Bands == 3 ? 2 - Math.Min(b, 2) : 0)];
            }
            image.Changed();
        }

        /// <summary>Writes the file when it was opened for writing.</summary>
        public void Close()
        {
            if (file != null && file.Frames.Count > 0 && !file.ReadOnly) file.Write(fileName);
            file = null;
        }

        /// <summary>The image given, or the image control of an open form that has the name given.</summary>
        private static AxMImage Resolve(object image)
        {
            var name = image as string;
            if (name == null) return (AxMImage)image;
            return Application.OpenForms.Cast<Form>().SelectMany(f => f.Controls.Find(name, true)).OfType<AxMImage>().FirstOrDefault()
                ?? throw new ArgumentException("No image is named " + name + ".");
        }
    }

    /// <summary>An uncompressed AVI file: one video stream of bottom-up DIB frames.</summary>
    internal class AviFile
    {
        public int SizeX, SizeY, Bands = 1;
        public double FrameRate = 30;
        public bool ReadOnly;
        public readonly List<byte[]> Frames = new List<byte[]>();

        private int Stride { get { return (SizeX * Bands + 3) & ~3; } }
        public int FrameBytes { get { return Stride * SizeY; } }

        /// <summary>Where a pixel's channel (0 blue, 1 green, 2 red for colour) lies in a frame.</summary>
        public int Offset(int x, int y, int channel) { return (SizeY - 1 - y) * Stride + x * Bands + channel; }

        public static AviFile Read(string fileName)
        {
            var file = new AviFile();
            using (var reader = new BinaryReader(File.OpenRead(fileName)))
            {
                if (FourCC(reader) != "RIFF") throw new InvalidDataException(fileName + ": not an AVI file");
                reader.ReadInt32();
                FourCC(reader);
                file.ReadChunks(reader, reader.BaseStream.Length);
            }
            return file;
        }

        private void ReadChunks(BinaryReader reader, long end)
        {
            int scale = 1;
            while (reader.BaseStream.Position + 8 <= end)
            {
                string id = FourCC(reader);
                int size = reader.ReadInt32();
                long next = reader.BaseStream.Position + size + (size & 1);
                if (id == "LIST") { FourCC(reader); ReadChunks(reader, reader.BaseStream.Position + size - 4); }
                else if (id == "strh")
                {
                    reader.ReadBytes(20);
                    scale = reader.ReadInt32();
                    FrameRate = (double)reader.ReadInt32() / Math.Max(scale, 1);
                }
                else if (id == "strf")
                {
                    reader.ReadInt32();
                    SizeX = reader.ReadInt32(); SizeY = Math.Abs(reader.ReadInt32());
                    reader.ReadInt16();
                    Bands = reader.ReadInt16() / 8;
                }
                else if (id.EndsWith("db") || id.EndsWith("dc")) Frames.Add(reader.ReadBytes(size));
                reader.BaseStream.Position = next;
            }
        }

        public void Write(string fileName)
        {
            int palette = Bands == 1 ? 256 * 4 : 0, frameChunk = 8 + FrameBytes;
            int strl = 4 + (8 + 56) + (8 + 40 + palette), hdrl = 4 + (8 + 56) + (8 + strl), movi = 4 + Frames.Count * frameChunk;
            using (var w = new BinaryWriter(File.Create(fileName)))
            {
                Chunk(w, "RIFF", 4 + (8 + hdrl) + (8 + movi) + 8 + 16 * Frames.Count); w.Write(Ascii("AVI "));
                Chunk(w, "LIST", hdrl); w.Write(Ascii("hdrl"));
                Chunk(w, "avih", 56);
                foreach (int v in new[] { (int)Math.Round(1e6 / FrameRate), (int)(FrameBytes * FrameRate), 0, 0x10, Frames.Count, 0, 1, FrameBytes, SizeX, SizeY, 0, 0, 0, 0 }) w.Write(v);
                Chunk(w, "LIST", strl); w.Write(Ascii("strl"));
                Chunk(w, "strh", 56); w.Write(Ascii("vids")); w.Write(Ascii("DIB "));
                foreach (int v in new[] { 0, 0, 0, 1000, (int)Math.Round(FrameRate * 1000), 0, Frames.Count, FrameBytes, -1, 0 }) w.Write(v);
                foreach (short v in new short[] { 0, 0, (short)SizeX, (short)SizeY }) w.Write(v);
                Chunk(w, "strf", 40 + palette);
                w.Write(40); w.Write(SizeX); w.Write(SizeY); w.Write((short)1); w.Write((short)(Bands * 8));
                foreach (int v in new[] { 0, FrameBytes, 0, 0, Bands == 1 ? 256 : 0, 0 }) w.Write(v);
                for (int i = 0; i < palette / 4; i++) w.Write(i * 0x010101);
                Chunk(w, "LIST", movi); w.Write(Ascii("movi"));
                foreach (var frame in Frames) { Chunk(w, "00db", FrameBytes); w.Write(frame); }
                Chunk(w, "idx1", 16 * Frames.Count);
                for (int i = 0; i < Frames.Count; i++) { w.Write(Ascii("00db")); w.Write(0x10); w.Write(4 + i * frameChunk); w.Write(FrameBytes); }
            }
        }

        private static void Chunk(BinaryWriter w, string id, int size) { w.Write(Ascii(id)); w.Write(size); }

        private static byte[] Ascii(string s) { return Encoding.ASCII.GetBytes(s); }

        private static string FourCC(BinaryReader reader) { return Encoding.ASCII.GetString(reader.ReadBytes(4)); }
    }
}
