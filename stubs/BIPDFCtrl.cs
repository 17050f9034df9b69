// Stand-in for the vector PDF renderer behind AnnoView.BiPDF: opens a PDF, counts its pages and
// renders a page into an image handle (a Bitmap in the HandleTable). The rendering is handed to
// PDFium (the bblanchon.PDFium.Linux package, whose x64 and arm64 libraries Stubs.dll.config maps
// for Mono).
using System;
using System.Drawing;
using System.Drawing.Imaging;
using System.Runtime.InteropServices;
using System.Text;

namespace Stubs
{
    public class BIPDFCtrl
    {
        static bool initialized;
        static string lastError = "";

        [DllImport("pdfium")] static extern void FPDF_InitLibrary();
        [DllImport("pdfium")] static extern IntPtr FPDF_LoadDocument(byte[] path, byte[] password);
        [DllImport("pdfium")] static extern uint FPDF_GetLastError();
        [DllImport("pdfium")] static extern int FPDF_GetPageCount(IntPtr document);
        [DllImport("pdfium")] static extern IntPtr FPDF_LoadPage(IntPtr document, int index);
        [DllImport("pdfium")] static extern float FPDF_GetPageWidthF(IntPtr page);
        [DllImport("pdfium")] static extern float FPDF_GetPageHeightF(IntPtr page);
        [DllImport("pdfium")] static extern void FPDF_ClosePage(IntPtr page);
        // format 3 is BGRx, the memory layout of Format32bppRgb
        [DllImport("pdfium")] static extern IntPtr FPDFBitmap_CreateEx(int width, int height, int format, IntPtr buffer, int stride);
        [DllImport("pdfium")] static extern void FPDFBitmap_FillRect(IntPtr bitmap, int left, int top, int width, int height, uint color);
        [DllImport("pdfium")] static extern void FPDFBitmap_Destroy(IntPtr bitmap);
        [DllImport("pdfium")] static extern void FPDF_RenderPageBitmap(IntPtr bitmap, IntPtr page, int x, int y, int width, int height, int rotate, int flags);

        static readonly string[] errors = { "No error.", "Unknown error.", "The file could not be found or opened.", "The file is not a PDF or is damaged.", "The password is wrong.", "The security scheme is not supported.", "The page could not be found or has an error." };

        static byte[] Zero(string text)
        {
            return Encoding.UTF8.GetBytes(text + "\0");
        }

        public long vpdf_OpenVectorPDFFile(string fileName, string password, int flags)
        {
            if (!initialized) { FPDF_InitLibrary(); initialized = true; }
            IntPtr document = FPDF_LoadDocument(Zero(fileName), Zero(password));
            if (document == IntPtr.Zero)
            {
                uint code = FPDF_GetLastError();
                lastError = code < errors.Length ? errors[code] : "Error " + code + ".";
                return 0;
            }
            return HandleTable.Add(document);
        }

        static IntPtr Document(long hVPDF)
        {
            object document = HandleTable.Get<object>(hVPDF);
            return document is IntPtr ? (IntPtr)document : IntPtr.Zero;
        }

        public int vpdf_GetNumberOfPages(long hVPDF)
        {
            IntPtr document = Document(hVPDF);
            return document == IntPtr.Zero ? 0 : FPDF_GetPageCount(document);
        }

        /// <summary>The page at the DPI given, its PDF annotations drawn when flags say so.</summary>
        public long vpdf_LoadPageIntoDIB(long hVPDF, int page, int dpiX, int dpiY, int flags)
        {
            IntPtr document = Document(hVPDF);
            IntPtr pdfPage = document == IntPtr.Zero ? IntPtr.Zero : FPDF_LoadPage(document, page);
            if (pdfPage == IntPtr.Zero) { lastError = errors[6]; return 0; }
            int width = (int)Math.Ceiling(FPDF_GetPageWidthF(pdfPage) * dpiX / 72), height = (int)Math.Ceiling(FPDF_GetPageHeightF(pdfPage) * dpiY / 72);
            Bitmap image = new Bitmap(width, height, PixelFormat.Format32bppRgb);
            image.SetResolution(dpiX, dpiY);
            BitmapData data = image.LockBits(new Rectangle(0, 0, width, height), ImageLockMode.WriteOnly, image.PixelFormat);
            IntPtr bitmap = FPDFBitmap_CreateEx(width, height, 3, data.Scan0, data.Stride);
            FPDFBitmap_FillRect(bitmap, 0, 0, width, height, 0xFFFFFFFF);
            FPDF_RenderPageBitmap(bitmap, pdfPage, 0, 0, width, height, 0, flags);
            FPDFBitmap_Destroy(bitmap);
            image.UnlockBits(data);
            FPDF_ClosePage(pdfPage);
            return HandleTable.Add(image);
        }

        public string vpdf_GetLastErrorText(long hVPDF)
        {
            return lastError;
        }
    }
}
