// Stand-in for the imaging library's image buffer control, the members a document program calls:
// its owner, what it may be used for, file save in a chosen format, child images of a region and
// the clipboard.
using System;
using System.Drawing;
using System.Windows.Forms;
using Matrox.ActiveMIL;

namespace AxMatrox.ActiveMIL
{
    public partial class AxMImage
    {
        private static int lastId;

        /// <summary>The buffer's identifier, one for each buffer.</summary>
        public int MilID { get; } = ++lastId;

        public object OwnerSystem { get; set; }

        public bool CanGrab { get; set; } = true;
        public bool CanDisplay { get; set; } = true;
        public bool CanProcess { get; set; } = true;

        /// <summary>The format Save writes.</summary>
        public ImFileFormatConstants FileFormat { get; set; } = ImFileFormatConstants.M_MIL;

        public void Save(string FileName) { ImageFile.Write(FileName, this, FileFormat); }

        /// <summary>A child image showing the region of this buffer given.</summary>
        public object CreateChildImage(ImBandConstants Band, int OffsetX, int OffsetY, int SizeX, int SizeY)
        {
            var child = new AxMImage { ParentImage = this, FileFormat = FileFormat };
            child.ChildRegion.OffsetX = OffsetX; child.ChildRegion.OffsetY = OffsetY;
            child.ChildRegion.SizeX = SizeX; child.ChildRegion.SizeY = SizeY;
            return Dispatch.Wrap(child, typeof(object));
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
