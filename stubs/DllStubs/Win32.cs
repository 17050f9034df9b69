// Stand-in for the Windows API calls that 001's AnnoData, AnnoDoc and AnnoView make: device contexts,
// GDI bitmaps and libraries are handles from the stand-ins' HandleTable, and global memory (where the
// packed DIBs lie) is the process heap.
using System;
using System.Drawing;
using System.Runtime.InteropServices;
using System.Windows.Forms;
using Stubs;

namespace Annotation
{
    public static class Win32
    {
        /// <summary>A device context and the bitmap selected into it.</summary>
        class GdiDC : DeviceContext
        {
            public IntPtr Selected;
        }

        public static IntPtr CreateDC(string driver, IntPtr device, IntPtr output, IntPtr initData)
        {
            return (IntPtr)HandleTable.Add(new GdiDC());
        }

        public static IntPtr CreateCompatibleDC(IntPtr hDC)
        {
            return (IntPtr)HandleTable.Add(new GdiDC());
        }

        /// <summary>The device context of the window's client area.</summary>
        public static IntPtr GetDC(IntPtr hWnd)
        {
            return (IntPtr)HandleTable.Add(new GdiDC { Window = Control.FromHandle(hWnd) });
        }

        public static int ReleaseDC(IntPtr hWnd, IntPtr hDC)
        {
            return DeleteDC(hDC) ? 1 : 0;
        }

        public static bool DeleteDC(IntPtr hDC)
        {
            if (HandleTable.Get<GdiDC>((long)hDC) == null) return false;
            HandleTable.Remove((long)hDC);
            return true;
        }

        /// <summary>Selects the bitmap into the device context and gives back the one it held.</summary>
        public static IntPtr SelectObject(IntPtr hDC, IntPtr hObject)
        {
            GdiDC dc = HandleTable.Get<GdiDC>((long)hDC);
            if (dc == null) return IntPtr.Zero;
            IntPtr previous = dc.Selected;
            dc.Selected = hObject;
            return previous;
        }

        public static bool DeleteObject(IntPtr hObject)
        {
            Bitmap bitmap = HandleTable.Get<Bitmap>((long)hObject);
            if (bitmap == null) return false;
            bitmap.Dispose();
            HandleTable.Remove((long)hObject);
            return true;
        }

        public static IntPtr LoadLibrary(string fileName)
        {
            return (IntPtr)HandleTable.Add(fileName);
        }

        public static bool FreeLibrary(IntPtr hModule)
        {
            if (HandleTable.Get<string>((long)hModule) == null) return false;
            HandleTable.Remove((long)hModule);
            return true;
        }

        public static IntPtr GlobalFree(IntPtr hMem)
        {
            if (hMem != IntPtr.Zero) Marshal.FreeHGlobal(hMem);
            return IntPtr.Zero;
        }
    }
}
