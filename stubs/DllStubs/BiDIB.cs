// Stand-in for the DIB DLL that 001 uses: packed DIBs (a BITMAPINFOHEADER, the colours, the rows from
// the bottom up) in global memory, loaded from BMP files by the BIDIBCtrl stand-in, converted to and
// from GDI bitmaps (Bitmaps in the HandleTable), and their resolution.
using System;
using System.Drawing;
using System.Drawing.Imaging;
using System.Runtime.InteropServices;
using Stubs;

namespace Annotation
{
    /// <summary>
    /// Packs images into DIBs in unmanaged global memory and reads them back: a 40-byte header,
    /// then 4-byte palette entries, then rows padded to 4 bytes and stored bottom-up. Bitmaps
    /// travel as HandleTable numbers. TakeImage copies a Bitmap, drops its entry and disposes it.
    /// ConvertDIBToBitmap adds a new entry, which Win32.DeleteObject disposes and removes.
    /// Resolution is stored as pixels per metre, dpi × 39.37, so 96 dpi gives 3780.
    /// </summary>
    public static class BiDIB
    {
        [StructLayout(LayoutKind.Sequential)]
        public struct BITMAPINFOHEADER
        {
            public uint biSize;
            public int biWidth;
            public int biHeight;
            public ushort biPlanes;
            public ushort biBitCount;
            public uint biCompression;
            public uint biSizeImage;
            public int biXPelsPerMeter;
            public int biYPelsPerMeter;
            public uint biClrUsed;
            public uint biClrImportant;
        }

        public static BITMAPINFOHEADER GetBitmapInfoHeader(IntPtr hDib)
        {
            return (BITMAPINFOHEADER)Marshal.PtrToStructure(hDib, typeof(BITMAPINFOHEADER));
        }

        public static IntPtr LoadDIBFromFile(string fileName)
        {
            return TakeImage(new BIDIBCtrl().LoadDIBFromFile(fileName));
        }

        public static IntPtr ConvertDIBToBitmap(IntPtr hDib)
        {
            return (IntPtr)HandleTable.Add(BiDisp.DIBToImage(hDib));
        }

        public static IntPtr ConvertBitmapToDIB(IntPtr hBitmap, IntPtr hPalette)
        {
            Bitmap image = HandleTable.Get<Bitmap>((long)hBitmap);
            return image == null ? IntPtr.Zero : FromImage(image);
        }

        public static bool SetDIBDPI(IntPtr hDib, uint dpiX, uint dpiY)
        {
            if (hDib == IntPtr.Zero) return false;
            Marshal.WriteInt32(hDib, 24, (int)Math.Round(dpiX * 39.37));
            Marshal.WriteInt32(hDib, 28, (int)Math.Round(dpiY * 39.37));
            return true;
        }

        internal static int Colors(BITMAPINFOHEADER header)
        {
            return header.biBitCount > 8 ? 0 : header.biClrUsed > 0 ? (int)header.biClrUsed : 1 << header.biBitCount;
        }

        internal static int Stride(int width, int bits)
        {
            return (width * bits + 31) / 32 * 4;
        }

        /// <summary>The DIB of an image handle that a BI*Ctrl stand-in gave; the handle is let go.</summary>
        internal static IntPtr TakeImage(long handle)
        {
            Bitmap image = HandleTable.Get<Bitmap>(handle);
            if (image == null) return IntPtr.Zero;
            HandleTable.Remove(handle);
            using (image) return FromImage(image);
        }

        /// <summary>A packed DIB of the image: 1 and 8 bits a pixel stay so, 32-bit RGB too, the rest becomes 24-bit.</summary>
        internal static IntPtr FromImage(Bitmap image)
        {
            PixelFormat format = image.PixelFormat;
            if (format != PixelFormat.Format1bppIndexed && format != PixelFormat.Format8bppIndexed && format != PixelFormat.Format32bppRgb)
                format = PixelFormat.Format24bppRgb;
            int bits = Image.GetPixelFormatSize(format), width = image.Width, height = image.Height;
            int colors = bits <= 8 ? image.Palette.Entries.Length : 0, stride = Stride(width, bits);
            IntPtr hDib = Marshal.AllocHGlobal(40 + colors * 4 + stride * height);
            BITMAPINFOHEADER header = new BITMAPINFOHEADER
            {
                biSize = 40, biWidth = width, biHeight = height, biPlanes = 1, biBitCount = (ushort)bits,
                biSizeImage = (uint)(stride * height), biClrUsed = (uint)colors,
                biXPelsPerMeter = (int)Math.Round(image.HorizontalResolution * 39.37), biYPelsPerMeter = (int)Math.Round(image.VerticalResolution * 39.37)
            };
            Marshal.StructureToPtr(header, hDib, false);
            for (int i = 0; i < colors; i++)
                Marshal.WriteInt32(hDib, 40 + i * 4, image.Palette.Entries[i].ToArgb() & 0xFFFFFF);
            using (Bitmap copy = format == image.PixelFormat ? null : new Bitmap(width, height, format))
            {
                if (copy != null)
                    using (Graphics graphics = Graphics.FromImage(copy)) graphics.DrawImage(image, 0, 0, width, height);
                Bitmap pixels = copy ?? image;
                byte[] line = new byte[stride];
                BitmapData data = pixels.LockBits(new Rectangle(0, 0, width, height), ImageLockMode.ReadOnly, format);
                for (int y = 0; y < height; y++)
                {
                    Marshal.Copy(data.Scan0 + y * data.Stride, line, 0, Math.Min(stride, data.Stride));
                    Marshal.Copy(line, 0, hDib + 40 + colors * 4 + (height - 1 - y) * stride, stride);
                }
                pixels.UnlockBits(data);
            }
            return hDib;
        }
    }
}
