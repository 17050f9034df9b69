// Stand-in for the bitmap image object that CreateObject("BIDIB.BIDIBCtrl.1") makes: BMP files
// loaded into image handles (Bitmaps in the HandleTable) and saved from them, by System.Drawing.
using System.Drawing;
using System.Drawing.Imaging;
using System.IO;
using System.Runtime.InteropServices;

namespace Stubs
{
    [ProgId("BIDIB.BIDIBCtrl.1")]
    public class BIDIBCtrl
    {
        public long LoadDIBFromFile(string fileName)
        {
            try
            {
                using (Stream stream = File.OpenRead(fileName))
                using (Bitmap file = new Bitmap(stream))
                {
                    Bitmap image = file.Clone(new Rectangle(0, 0, file.Width, file.Height), file.PixelFormat);
                    // a file that names no resolution is taken as 96 DPI
                    image.SetResolution(file.HorizontalResolution > 0 ? file.HorizontalResolution : 96, file.VerticalResolution > 0 ? file.VerticalResolution : 96);
                    return HandleTable.Add(image);
                }
            }
            catch (System.Exception)
            {
                return 0;
            }
        }

        public bool SaveDIB(string fileName, long hDib)
        {
            Bitmap image = HandleTable.Get<Bitmap>(hDib);
            if (image == null) return false;
            image.Save(fileName, ImageFormat.Bmp);
            return true;
        }
    }
}
