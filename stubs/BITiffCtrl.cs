// Stand-in for the TIFF and CALS image object that CreateObject("BITIFF.BITiffCtrl.1") makes: TIFF
// pages and CALS files loaded into image handles (Bitmaps in the HandleTable) and saved from them.
// The TIFF work is handed to BitMiracle.LibTiff.NET, which also codes CCITT G4 for CALS.
using System;
using System.Drawing;
using System.Drawing.Imaging;
using System.IO;
using System.Runtime.InteropServices;
using System.Text;
using BitMiracle.LibTiff.Classic;

namespace Stubs
{
    [ProgId("BITIFF.BITiffCtrl.1")]
    public class BITiffCtrl
    {
        int lastError;

        public int BiTiffGetLastError()
        {
            return lastError;
        }

        public long LoadTiffIntoDIB(string fileName, int page, bool flag)
        {
            Tiff.SetErrorHandler(new QuietTiffErrors());
            using (Tiff tiff = Tiff.Open(fileName, "r"))
            {
                if (tiff == null || !tiff.SetDirectory((short)page)) { lastError = 1; return 0; }
                return HandleTable.Add(ReadPage(tiff));
            }
        }

        public short GetNumberOfImagesInTiffFile(string fileName)
        {
            Tiff.SetErrorHandler(new QuietTiffErrors());
            using (Tiff tiff = Tiff.Open(fileName, "r"))
                return tiff == null ? (short)0 : tiff.NumberOfDirectories();
        }

        /// <summary>Replaces the file when overwrite is set; otherwise adds the image as a new last page.</summary>
        public bool SaveDIBInTiffFormat(string fileName, long hDib, int compression, bool overwrite)
        {
            Bitmap image = HandleTable.Get<Bitmap>(hDib);
            if (image == null) { lastError = 1; return false; }
            using (Tiff tiff = Tiff.Open(fileName, !overwrite && File.Exists(fileName) ? "a" : "w"))
            {
                if (tiff == null) { lastError = 2; return false; }
                WritePage(tiff, image);
            }
            lastError = 0;
            return true;
        }

        /// <summary>CALS type 1: sixteen 128-byte header records, then the CCITT G4 coded image.</summary>
        public long LoadCALS(string fileName, bool flag)
        {
            try
            {
                byte[] file = File.ReadAllBytes(fileName);
                if (file.Length <= 2048) { lastError = 1; return 0; }
                int width = 0, height = 0, dpi = 200;
                for (int record = 0; record < 16; record++)
                {
                    string line = Encoding.ASCII.GetString(file, record * 128, 128).Trim();
                    string[] parts = line.Split(new[] { ':' }, 2);
                    if (parts.Length < 2) continue;
                    string[] values = parts[1].Split(',');
                    if (parts[0] == "rpelcnt") { width = int.Parse(values[0]); height = int.Parse(values[1]); }
                    if (parts[0] == "rdensty") dpi = int.Parse(values[0]);
                }
                if (width <= 0 || height <= 0) { lastError = 1; return 0; }
                MemoryStream stream = new MemoryStream();
                using (Tiff tiff = Tiff.ClientOpen("cals", "w", stream, new TiffStream()))
                {
                    SetBilevelFields(tiff, width, height, dpi);
                    tiff.WriteRawStrip(0, file, 2048, file.Length - 2048);
                }
                using (Tiff tiff = Tiff.ClientOpen("cals", "r", new MemoryStream(stream.ToArray()), new TiffStream()))
                    return HandleTable.Add(ReadPage(tiff));
            }
            catch (Exception)
            {
                // a missing file, or one that cannot be read
                lastError = 1;
                return 0;
            }
        }

        public bool SaveCALS(string fileName, long hDib, int orientation, int rotation, bool flag)
        {
            Bitmap image = HandleTable.Get<Bitmap>(hDib);
            if (image == null || image.PixelFormat != PixelFormat.Format1bppIndexed) { lastError = 1; return false; }
            MemoryStream stream = new MemoryStream();
            using (Tiff tiff = Tiff.ClientOpen("cals", "w", stream, new TiffStream()))
                WritePage(tiff, image);
            byte[] data;
            using (Tiff tiff = Tiff.ClientOpen("cals", "r", new MemoryStream(stream.ToArray()), new TiffStream()))
            {
                data = new byte[tiff.RawStripSize(0)];
                tiff.ReadRawStrip(0, data, 0, data.Length);
            }
            string[] records =
            {
                "srcdocid: NONE", "dstdocid: NONE", "txtfilid: NONE", "figid: NONE", "srcgph: NONE", "doccls: NONE",
                "rtype: 1", string.Format("rorient: {0:000},{1:000}", orientation, rotation),
                string.Format("rpelcnt: {0:000000},{1:000000}", image.Width, image.Height),
                string.Format("rdensty: {0:0000}", (int)image.HorizontalResolution), "notes: NONE"
            };
            using (FileStream file = File.Create(fileName))
            {
                for (int record = 0; record < 16; record++)
                {
                    byte[] text = Encoding.ASCII.GetBytes((record < records.Length ? records[record] : "").PadRight(128));
                    file.Write(text, 0, 128);
                }
                file.Write(data, 0, data.Length);
            }
            return true;
        }

        static void SetBilevelFields(Tiff tiff, int width, int height, int dpi)
        {
            tiff.SetField(TiffTag.IMAGEWIDTH, width);
            tiff.SetField(TiffTag.IMAGELENGTH, height);
            tiff.SetField(TiffTag.BITSPERSAMPLE, 1);
            tiff.SetField(TiffTag.SAMPLESPERPIXEL, 1);
            tiff.SetField(TiffTag.ROWSPERSTRIP, height);
            tiff.SetField(TiffTag.COMPRESSION, Compression.CCITTFAX4);
            tiff.SetField(TiffTag.PHOTOMETRIC, Photometric.MINISWHITE);
            tiff.SetField(TiffTag.FILLORDER, FillOrder.MSB2LSB);
            tiff.SetField(TiffTag.XRESOLUTION, (float)dpi);
            tiff.SetField(TiffTag.YRESOLUTION, (float)dpi);
            tiff.SetField(TiffTag.RESOLUTIONUNIT, ResUnit.INCH);
            tiff.SetField(TiffTag.PLANARCONFIG, PlanarConfig.CONTIG);
        }

        /// <summary>Bilevel pages stay 1 bit per pixel; every other kind becomes 24-bit RGB.</summary>
        static Bitmap ReadPage(Tiff tiff)
        {
            int width = tiff.GetField(TiffTag.IMAGEWIDTH)[0].ToInt();
            int height = tiff.GetField(TiffTag.IMAGELENGTH)[0].ToInt();
            FieldValue[] bits = tiff.GetFieldDefaulted(TiffTag.BITSPERSAMPLE);
            FieldValue[] samples = tiff.GetFieldDefaulted(TiffTag.SAMPLESPERPIXEL);
            FieldValue[] xres = tiff.GetField(TiffTag.XRESOLUTION);
            FieldValue[] yres = tiff.GetField(TiffTag.YRESOLUTION);
            Bitmap image;
            if (bits[0].ToInt() == 1 && samples[0].ToInt() == 1)
            {
                bool minIsWhite = tiff.GetFieldDefaulted(TiffTag.PHOTOMETRIC)[0].ToInt() == (int)Photometric.MINISWHITE;
                image = new Bitmap(width, height, PixelFormat.Format1bppIndexed);
                BitmapData data = image.LockBits(new Rectangle(0, 0, width, height), ImageLockMode.WriteOnly, image.PixelFormat);
                byte[] line = new byte[Math.Max(tiff.ScanlineSize(), data.Stride)];
                for (int y = 0; y < height; y++)
                {
                    tiff.ReadScanline(line, y);
                    if (minIsWhite)
                        for (int i = 0; i < line.Length; i++) line[i] = (byte)~line[i];
                    Marshal.Copy(line, 0, data.Scan0 + y * data.Stride, data.Stride);
                }
                image.UnlockBits(data);
            }
            else
            {
                int[] raster = new int[width * height];
                tiff.ReadRGBAImageOriented(width, height, raster, Orientation.TOPLEFT);
                image = new Bitmap(width, height, PixelFormat.Format24bppRgb);
                BitmapData data = image.LockBits(new Rectangle(0, 0, width, height), ImageLockMode.WriteOnly, image.PixelFormat);
                byte[] line = new byte[data.Stride];
                for (int y = 0; y < height; y++)
                {
                    for (int x = 0; x < width; x++)
                    {
                        int rgba = raster[y * width + x];
                        line[x * 3] = (byte)Tiff.GetB(rgba);
                        line[x * 3 + 1] = (byte)Tiff.GetG(rgba);
                        line[x * 3 + 2] = (byte)Tiff.GetR(rgba);
                    }
                    Marshal.Copy(line, 0, data.Scan0 + y * data.Stride, data.Stride);
                }
                image.UnlockBits(data);
            }
            // a page that names no resolution is taken as 96 DPI
            float dpiX = xres == null ? 0 : xres[0].ToFloat(), dpiY = yres == null ? 0 : yres[0].ToFloat();
            image.SetResolution(dpiX > 0 ? dpiX : 96, dpiY > 0 ? dpiY : 96);
            return image;
        }

        /// <summary>1-bit images are written CCITT G4 coded, others as LZW coded 24-bit RGB.</summary>
        static void WritePage(Tiff tiff, Bitmap image)
        {
            bool bilevel = image.PixelFormat == PixelFormat.Format1bppIndexed;
            int width = image.Width, height = image.Height;
            if (bilevel)
                SetBilevelFields(tiff, width, height, (int)image.HorizontalResolution);
            else
            {
                tiff.SetField(TiffTag.IMAGEWIDTH, width);
                tiff.SetField(TiffTag.IMAGELENGTH, height);
                tiff.SetField(TiffTag.BITSPERSAMPLE, 8);
                tiff.SetField(TiffTag.SAMPLESPERPIXEL, 3);
                tiff.SetField(TiffTag.ROWSPERSTRIP, height);
                tiff.SetField(TiffTag.COMPRESSION, Compression.LZW);
                tiff.SetField(TiffTag.PHOTOMETRIC, Photometric.RGB);
                tiff.SetField(TiffTag.PLANARCONFIG, PlanarConfig.CONTIG);
                tiff.SetField(TiffTag.XRESOLUTION, image.HorizontalResolution);
                tiff.SetField(TiffTag.YRESOLUTION, image.VerticalResolution);
                tiff.SetField(TiffTag.RESOLUTIONUNIT, ResUnit.INCH);
            }
            using (Bitmap source = bilevel ? null : image.Clone(new Rectangle(0, 0, width, height), PixelFormat.Format24bppRgb))
            {
                Bitmap pixels = source ?? image;
                BitmapData data = pixels.LockBits(new Rectangle(0, 0, width, height), ImageLockMode.ReadOnly, pixels.PixelFormat);
                byte[] line = new byte[data.Stride];
                bool invert = bilevel && image.Palette.Entries[0].GetBrightness() < 0.5f;
                for (int y = 0; y < height; y++)
                {
                    Marshal.Copy(data.Scan0 + y * data.Stride, line, 0, data.Stride);
                    for (int i = 0; i < line.Length; i++)
                    {
                        if (invert) line[i] = (byte)~line[i];
                        else if (!bilevel && i % 3 == 0 && i + 2 < line.Length)
                        {
                            byte blue = line[i]; line[i] = line[i + 2]; line[i + 2] = blue;
                        }
                    }
                    tiff.WriteScanline(line, y);
                }
                pixels.UnlockBits(data);
            }
            tiff.WriteDirectory();
        }

        static int extendedTag;
        static Tiff.TiffExtendProc parentExtender;

        /// <summary>Makes LibTiff read and write the private tag as a counted run of bytes.</summary>
        static void ExtendTags(Tiff tiff)
        {
            TiffFieldInfo[] info = { new TiffFieldInfo((TiffTag)extendedTag, -3, -3, TiffType.UNDEFINED, FieldBit.Custom, true, true, "Annotation") };
            tiff.MergeFieldInfo(info, info.Length);
            if (parentExtender != null) parentExtender(tiff);
        }

        static Tiff OpenWithTag(string fileName, string mode, int tag)
        {
            Tiff.SetErrorHandler(new QuietTiffErrors());
            if (parentExtender == null && extendedTag == 0) parentExtender = Tiff.SetTagExtender(ExtendTags);
            extendedTag = tag;
            return File.Exists(fileName) ? Tiff.Open(fileName, mode) : null;
        }

        /// <summary>The bytes kept in the private tag of the page (the first by default); false when there are none.</summary>
        internal static bool ReadTag(string fileName, int tag, out byte[] data, short page = 0)
        {
            data = null;
            using (Tiff tiff = OpenWithTag(fileName, "r", tag))
            {
                FieldValue[] value = tiff == null || !tiff.SetDirectory(page) ? null : tiff.GetField((TiffTag)tag);
                if (value == null) return false;
                data = value[1].GetBytes();
                return true;
            }
        }

        internal static bool WriteTag(string fileName, int tag, byte[] data, short page = 0)
        {
            using (Tiff tiff = OpenWithTag(fileName, "r+", tag))
            {
                if (tiff == null || !tiff.SetDirectory(page)) return false;
                tiff.SetField((TiffTag)tag, data.Length, data);
                return tiff.RewriteDirectory();
            }
        }

        class QuietTiffErrors : TiffErrorHandler
        {
            public override void WarningHandler(Tiff tif, string method, string format, params object[] args)
            {
            }
        }
    }
}
