// Stand-in for the vector PDF DLL that 001 uses: the BIPDFCtrl stand-in (PDFium) opens the PDF,
// counts its pages and renders a page, which comes back as a packed DIB.
using System;
using System.Text;
using Stubs;

namespace Annotation
{
    public static class BiPDF
    {
        static readonly BIPDFCtrl pdf = new BIPDFCtrl();

        public static IntPtr vpdf_OpenVectorPDFFile(string fileName, string password, int flags)
        {
            return (IntPtr)pdf.vpdf_OpenVectorPDFFile(fileName, password, flags);
        }

        public static int vpdf_GetNumberOfPages(IntPtr hVPDF)
        {
            return pdf.vpdf_GetNumberOfPages((long)hVPDF);
        }

        public static IntPtr vpdf_LoadPageIntoDIB(IntPtr hVPDF, uint page, int dpiX, int dpiY, uint flags)
        {
            return BiDIB.TakeImage(pdf.vpdf_LoadPageIntoDIB((long)hVPDF, (int)page, dpiX, dpiY, (int)flags));
        }

        public static void vpdf_GetLastErrorText(IntPtr hVPDF, StringBuilder text)
        {
            text.Append(pdf.vpdf_GetLastErrorText((long)hVPDF));
        }
    }
}
