// Stand-in for the image display DLL that 001 uses: the POINT and RECT it exchanges, the image of a
// packed DIB for the view to show, and the mapping from image to client coordinates (the view shows
// the image pixel to pixel, moved by its scroll position).
using System;
using System.Drawing;
using System.Drawing.Imaging;
using System.Runtime.InteropServices;
using System.Windows.Forms;
using Stubs;

namespace Annotation
{
    public static class BiDisp
    {
        [StructLayout(LayoutKind.Sequential)]
        public struct POINT
        {
            public int x;
            public int y;
        }

        [StructLayout(LayoutKind.Sequential)]
        public struct RECT
        {
            public int left;
            public int top;
            public int right;
            public int bottom;
        }

        public static RECT ImageCoordToClientCoord(IntPtr hDC, RECT r)
        {
            DeviceContext dc = HandleTable.Get<DeviceContext>((long)hDC);
            Point scroll = dc != null && dc.Window is ScrollableControl ? ((ScrollableControl)dc.Window).AutoScrollPosition : Point.Empty;
            return new RECT { left = r.left + scroll.X, top = r.top + scroll.Y, right = r.right + scroll.X, bottom = r.bottom + scroll.Y };
        }

        /// <summary>The image of a packed DIB (1, 8, 24 or 32 bits a pixel), at the DIB's resolution.</summary>
        public static Bitmap DIBToImage(IntPtr hDib)
        {
            BiDIB.BITMAPINFOHEADER header = BiDIB.GetBitmapInfoHeader(hDib);
            int width = header.biWidth, height = Math.Abs(header.biHeight), colors = BiDIB.Colors(header);
            PixelFormat format = header.biBitCount == 1 ? PixelFormat.Format1bppIndexed : header.biBitCount == 8 ? PixelFormat.Format8bppIndexed
                : header.biBitCount == 24 ? PixelFormat.Format24bppRgb : PixelFormat.Format32bppRgb;
            Bitmap image = new Bitmap(width, height, format);
            if (colors > 0)
            {
                ColorPalette palette = image.Palette;
                for (int i = 0; i < colors; i++)
                    palette.Entries[i] = Color.FromArgb(Marshal.ReadInt32(hDib, (int)header.biSize + i * 4) | unchecked((int)0xFF000000));
                image.Palette = palette;
            }
            IntPtr bits = hDib + (int)header.biSize + colors * 4;
            int stride = BiDIB.Stride(width, header.biBitCount);
            byte[] line = new byte[stride];
            BitmapData data = image.LockBits(new Rectangle(0, 0, width, height), ImageLockMode.WriteOnly, format);
            for (int y = 0; y < height; y++)
            {
                Marshal.Copy(bits + (header.biHeight > 0 ? height - 1 - y : y) * stride, line, 0, stride);
                Marshal.Copy(line, 0, data.Scan0 + y * data.Stride, Math.Min(stride, data.Stride));
            }
            image.UnlockBits(data);
            image.SetResolution(header.biXPelsPerMeter > 0 ? header.biXPelsPerMeter / 39.37f : 96, header.biYPelsPerMeter > 0 ? header.biYPelsPerMeter / 39.37f : 96);
            return image;
        }
    }
}
