// Stand-in for the imaging library's image buffer control, the members a document program calls:
// its owner, file save in a chosen format, child images of a region and
// the clipboard.
using System;
using System.Drawing;
using System.Windows.Forms;
using Matrox.ActiveMIL;

namespace AxMatrox.ActiveMIL
{
    public partial class AxMImage
    {
        public object OwnerSystem { get; set; }

        /// <summary>Whether the program allocates the buffer itself; here every buffer waits for Allocate.</summary>
        public bool AutomaticAllocation { get; set; }

        /// <summary>The format Save writes.</summary>
        public ImFileFormatConstants FileFormat { get; set; } = ImFileFormatConstants.M_MIL;

        public void Save(string FileName) { ImageFile.Write(FileName, this, FileFormat); }

        /// <summary>A child image showing the region of this buffer given.</summary>
        public object CreateChildImage(ImBandConstants Band, int OffsetX, int OffsetY, int SizeX, int SizeY)
        {
            var child = new AxMImage { ParentImage = this, FileFormat = FileFormat };
            child.ChildRegion.OffsetX = OffsetX; child.ChildRegion.OffsetY = OffsetY;
            child.ChildRegion.SizeX = SizeX; child.ChildRegion.SizeY = SizeY;
            return child;
        }

        private const string ClipboardFormat = "ImageBuffer";

        /// <summary>Puts the image, as it shows, on the clipboard.</summary>
        public void CopyToClipboard()
        {
            var data = new DataObject();
            data.SetData(ClipboardFormat, AxMDisplay.Render(this));
            Clipboard.SetDataObject(data);
        }

        /// <summary>Writes the clipboard's picture into the buffer from its top-left corner, as far as both reach.</summary>
        public void PasteFromClipboard()
        {
            var picture = Clipboard.GetDataObject()?.GetData(ClipboardFormat) as Bitmap ?? Clipboard.GetImage() as Bitmap;
            if (picture == null) return;
            for (int y = 0; y < Math.Min(SizeY, picture.Height); y++)
                for (int x = 0; x < Math.Min(SizeX, picture.Width); x++)
                {
                    var color = picture.GetPixel(x, y);
                    if (NumberOfBands == 3) { this[0, x, y] = color.R; this[1, x, y] = color.G; this[2, x, y] = color.B; }
                    else this[0, x, y] = (color.R + color.G + color.B) / 3.0 * (MaxValue > 255 ? MaxValue / 255 : 1);
                }
            Changed();
        }
    }
}
