// Stand-in for the engine behind the character recognition control. Its font is a plain
// dot-matrix font of its own: each character a grid of 5 x 7 dots, every dot drawn as a block, the
// grid scaled to the character size. The engine calibrates the font's character size and spacing on
// a known string in its image, reads a string by matching each character cell against the font's
// characters (normalised correlation) and saves the font to, or loads it from, a text file. Only the
// members the programs call are here; the control reaches them by name through the container's
// dispatch. Characters are bright on a dark background.
using System;
using System.Collections.Generic;
using System.Globalization;
using System.IO;
using System.Linq;
using System.Runtime.InteropServices;
using AxMatrox.ActiveMIL;

namespace Tools
{
    [Guid("A0EEEC96-A7D2-11D1-9F0C-00608CC9F9FB")]
    public class CharacterRecognitionEngine
    {
        public object Image { get; set; }

        public OcrFontEngine Font { get; } = new OcrFontEngine();

        public OcrResultsEngine Results { get; } = new OcrResultsEngine();

        /// <summary>
        /// Tries each character size of the ranges on the sample string, the one line of characters
        /// in the image whose height is nearest the middle of the Y range: the spacing follows from
        /// where the string's first and last characters start and end, and the size whose drawn
        /// string matches the image best is kept, with that spacing.
        /// </summary>
        public void CalibrateFont(string SampleString, double MinimumSizeX, double MaximumSizeX, double StepX, double MinimumSizeY, double MaximumSizeY, double StepY)
        {
            var image = ImageProcessingEngine.Image(Image);
            var line = Line(image, (MinimumSizeY + MaximumSizeY) / 2);
            var glyphs = SampleString.Select(Font.Glyph).ToArray();
            int n = glyphs.Length;
            double bestScore = double.MinValue, bestX = 0, bestY = 0, bestPitch = 0;
            foreach (double sizeY in Steps(MinimumSizeY, MaximumSizeY, StepY))
                foreach (double sizeX in Steps(MinimumSizeX, MaximumSizeX, StepX))
                {
                    double inkStart = glyphs[0].Min(r => Columns(r).DefaultIfEmpty(5).Min()) * sizeX / 5;
                    double inkEnd = (glyphs[n - 1].Max(r => Columns(r).DefaultIfEmpty(-1).Max()) + 1) * sizeX / 5;
                    double inkTop = glyphs.Select(g => Array.FindIndex(g, r => r != 0)).Where(r => r >= 0).DefaultIfEmpty(0).Min() * sizeY / 7;
                    double pitch = n > 1 ? (line[2] + 1 - line[0] - inkEnd + inkStart) / (n - 1) : sizeX;
                    double x0 = line[0] - inkStart, y0 = line[1] - inkTop;
                    double score = Enumerable.Range(0, n).Average(i => Match(image, glyphs[i], x0 + i * pitch, y0, sizeX, sizeY));
                    if (score > bestScore) { bestScore = score; bestX = sizeX; bestY = sizeY; bestPitch = pitch; }
                }
            var character = Font.Character;
            character.CellSizeY += bestY - character.SizeY;
            character.SizeX = bestX;
            character.SizeY = bestY;
            character.CellSizeX = bestPitch;
        }

        /// <summary>
        /// Reads the line of characters whose height is nearest the font's: the given number of
        /// characters, or as many as the line's width holds at the font's spacing. Each cell reads as
        /// the font's character that matches it best; the string's origin is the one at which the
        /// cells match best in sum. Its score is the cells' mean match, in percent.
        /// </summary>
        public void ReadString(int NumberOfCharacters)
        {
            var image = ImageProcessingEngine.Image(Image);
            var m = Font.Character;
            var line = Line(image, m.SizeY);
            int count = NumberOfCharacters > 0 ? NumberOfCharacters : Math.Max(1, (int)Math.Round((line[2] + 1 - line[0] - m.SizeX) / m.CellSizeX) + 1);
            var characters = Font.CharacterList.Distinct().ToArray();
            double bestTotal = double.MinValue;
            for (int y0 = (int)Math.Floor(line[3] + 1 - m.SizeY); y0 <= line[1]; y0++)
                for (int x0 = (int)Math.Floor(line[0] - m.SizeX + 1); x0 <= line[0]; x0++)
                {
                    var cells = Enumerable.Range(0, count).Select(i => characters
                        .Select(c => Tuple.Create(c, Match(image, Font.Glyph(c), x0 + i * m.CellSizeX, y0, m.SizeX, m.SizeY)))
                        .OrderByDescending(t => t.Item2).First()).ToArray();
                    double total = cells.Sum(t => t.Item2);
                    if (total <= bestTotal) continue;
                    bestTotal = total;
                    Results.Value = new string(cells.Select(t => t.Item1).ToArray());
                    Results.Score = cells.Average(t => Math.Max(0, t.Item2)) * 100;
                }
        }

        public void Save(string FileName) { Font.Save(FileName); }

        public void Load(string FileName) { Font.Load(FileName); }

        private static IEnumerable<double> Steps(double minimum, double maximum, double step)
        {
            int count = step > 0 ? (int)Math.Floor((maximum - minimum) / step + 1e-9) : 0;
            return Enumerable.Range(0, count + 1).Select(i => minimum + i * step);
        }

        /// <summary>The dot columns (0 left to 4 right) set in a row of a character's grid.</summary>
        private static IEnumerable<int> Columns(int row) { return Enumerable.Range(0, 5).Where(c => (row >> (4 - c) & 1) != 0); }

        /// <summary>
        /// The band of rows holding a line of characters whose height is nearest the one given, as
        /// {left, top, right, bottom}: rows with two or more pixels brighter than the mid-grey between
        /// the image's darkest and brightest pixels, and the first and last columns of such pixels in
        /// the band.
        /// </summary>
        private static int[] Line(AxMImage image, double height)
        {
            double low = double.MaxValue, high = double.MinValue;
            image.ForEach((b, x, y) => { low = Math.Min(low, image[0, x, y]); high = Math.Max(high, image[0, x, y]); });
            double threshold = (low + high) / 2;
            Func<int, int, bool> bright = (x, y) => image[0, x, y] > threshold;
            var rows = Enumerable.Range(0, image.SizeY).Select(y => Enumerable.Range(0, image.SizeX).Count(x => bright(x, y)) >= 2).ToArray();
            int[] best = null;
            for (int top = 0; top < rows.Length; top++)
            {
                if (!rows[top] || (top > 0 && rows[top - 1])) continue;
                int bottom = top;
                while (bottom + 1 < rows.Length && rows[bottom + 1]) bottom++;
                if (best == null || Math.Abs(bottom - top + 1 - height) < Math.Abs(best[3] - best[1] + 1 - height)) best = new[] { 0, top, 0, bottom };
            }
            if (best == null) throw new InvalidOperationException("No characters found in the image.");
            var columns = Enumerable.Range(0, image.SizeX).Where(x => Enumerable.Range(best[1], best[3] - best[1] + 1).Any(y => bright(x, y))).ToArray();
            best[0] = columns.First();
            best[2] = columns.Last();
            return best;
        }

        /// <summary>
        /// The normalised correlation, from -1 to 1, between the character drawn in the box at
        /// (x0, y0) of the size given and the image's pixels in that box.
        /// </summary>
        private static double Match(AxMImage image, int[] glyph, double x0, double y0, double sizeX, double sizeY)
        {
            double n = 0, sumV = 0, sumVV = 0, sumT = 0, sumTV = 0;
            for (int y = (int)Math.Ceiling(y0 - 0.5); y < y0 + sizeY - 0.5 && y < image.SizeY; y++)
                for (int x = (int)Math.Ceiling(x0 - 0.5); x < x0 + sizeX - 0.5 && x < image.SizeX; x++)
                {
                    if (x < 0 || y < 0) continue;
                    double v = image[0, x, y];
                    n++; sumV += v; sumVV += v * v;
                    if (OcrFontEngine.Ink(glyph, x + 0.5 - x0, y + 0.5 - y0, sizeX, sizeY)) { sumT++; sumTV += v; }
                }
            double varT = sumT - sumT * sumT / n, varV = sumVV - sumV * sumV / n;
            return varT <= 0 || varV <= 0 ? 0 : (sumTV - sumT * sumV / n) / Math.Sqrt(varT * varV);
        }
    }

    /// <summary>
    /// The font: its characters' dot grids, the characters it holds and their metrics. Its file
    /// holds the character list, then the character size and cell size (X, Y), then one line per
    /// character: the character and its seven rows of dots in hexadecimal (bit 4 the left dot), as
    /// in the built-in grids below.
    /// </summary>
    public class OcrFontEngine
    {
        private const string BuiltIn =
            "0 0E11131519110E 1 040C040404040E 2 0E11010204081F 3 1F02040201110E 4 02060A121F0202 " +
            "5 1F101E0101110E 6 0608101E11110E 7 1F010204080808 8 0E11110E11110E 9 0E11110F01020C " +
            "A 0E11111F111111 B 1E11111E11111E C 0E11101010110E D 1C12111111121C E 1F10101E10101F " +
            "F 1F10101E101010 G 0E11101711110F H 1111111F111111 I 0E04040404040E J 0702020202120C " +
            "K 11121418141211 L 1010101010101F M 111B1515111111 N 11111915131111 O 0E11111111110E " +
            "P 1E11111E101010 Q 0E11111115120D R 1E11111E141211 S 0F10100E01011E T 1F040404040404 " +
            "U 1111111111110E V 11111111110A04 W 1111111515150A X 11110A040A1111 Y 11110A04040404 " +
            "Z 1F01020408101F - 0000001F000000";

        private Dictionary<char, int[]> glyphs = Parse(BuiltIn.Split(' '));

        public string CharacterList { get; set; } = "";

        public OcrCharacterMetrics Character { get; } = new OcrCharacterMetrics();

        private static Dictionary<char, int[]> Parse(IList<string> pairs)
        {
            var parsed = new Dictionary<char, int[]>();
            for (int i = 0; i + 1 < pairs.Count; i += 2)
                parsed[pairs[i][0]] = Enumerable.Range(0, 7).Select(r => int.Parse(pairs[i + 1].Substring(2 * r, 2), NumberStyles.HexNumber)).ToArray();
            return parsed;
        }

        internal int[] Glyph(char character) { return glyphs[character]; }

        /// <summary>Whether the point (x, y) of a character box of the size given falls on a dot.</summary>
        internal static bool Ink(int[] glyph, double x, double y, double sizeX, double sizeY)
        {
            int column = (int)Math.Floor(x * 5 / sizeX), row = (int)Math.Floor(y * 7 / sizeY);
            return column >= 0 && column < 5 && row >= 0 && row < 7 && (glyph[row] >> (4 - column) & 1) != 0;
        }

        /// <summary>
        /// Draws the characters (all of the font's when the list is empty) white on black into the
        /// image, cell after cell in rows, scaled down by the largest factor that fits them all.
        /// </summary>
        public void ExportGrayscale(object DestinationImage, string CharacterList)
        {
            var image = ImageProcessingEngine.Image(DestinationImage);
            string list = string.IsNullOrEmpty(CharacterList) ? this.CharacterList : CharacterList;
            var m = Character;
            double scale = 1;
            Func<double, int> columns = s => (int)(image.SizeX / (m.CellSizeX * s)), rows = s => (int)(image.SizeY / (m.CellSizeY * s));
            while (scale > 0.01 && columns(scale) * rows(scale) < list.Length) scale -= 0.01;
            image.ForEach((b, x, y) =>
            {
                int k = (int)(x / (m.CellSizeX * scale)) + columns(scale) * (int)(y / (m.CellSizeY * scale));
                double left = (x % (m.CellSizeX * scale)) / scale - (m.CellSizeX - m.SizeX) / 2, top = (y % (m.CellSizeY * scale)) / scale - (m.CellSizeY - m.SizeY) / 2;
                bool ink = (int)(x / (m.CellSizeX * scale)) < columns(scale) && k < list.Length && Ink(Glyph(list[k]), left + 0.5 / scale, top + 0.5 / scale, m.SizeX, m.SizeY);
                image[b, x, y] = ink ? image.MaxValue : 0;
            });
            image.Changed();
        }

        internal void Save(string fileName)
        {
            var m = Character;
            var lines = new List<string> { CharacterList, string.Join(" ", new[] { m.SizeX, m.SizeY, m.CellSizeX, m.CellSizeY }.Select(v => v.ToString("R", CultureInfo.InvariantCulture))) };
            lines.AddRange(CharacterList.Distinct().Select(c => c + " " + string.Concat(glyphs[c].Select(r => r.ToString("X2")))));
            File.WriteAllLines(fileName, lines);
        }

        internal void Load(string fileName)
        {
            var lines = File.ReadAllLines(fileName);
            var v = lines[1].Split(' ').Select(s => double.Parse(s, CultureInfo.InvariantCulture)).ToArray();
            CharacterList = lines[0];
            Character.SizeX = v[0]; Character.SizeY = v[1]; Character.CellSizeX = v[2]; Character.CellSizeY = v[3];
            glyphs = Parse(lines.Skip(2).SelectMany(l => l.Split(' ')).ToList());
        }
    }

    /// <summary>
    /// The size of the font's characters (SizeX, SizeY) and of their cells (CellSizeX, CellSizeY):
    /// the spacing from one character to the next.
    /// </summary>
    public class OcrCharacterMetrics
    {
        public double SizeX { get; set; }
        public double SizeY { get; set; }
        public double CellSizeX { get; set; }
        public double CellSizeY { get; set; }
    }

    public class OcrResultsEngine
    {
        public string Value { get; internal set; } = "";

        public double Score { get; internal set; }
    }
}
