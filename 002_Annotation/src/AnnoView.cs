using System;
using System.ComponentModel;
using System.Windows.Forms;
using AxBIDISPLib;
using AxSyneVel;
using Stubs;

namespace Annotation
{
    /// <summary>
    /// MDI child window showing one page of an AnnoDoc: BiDisp shows the image, RalnoLix draws and
    /// edits the annotations on BiDisp's device context; Page Down and Page Up turn the pages.
    /// </summary>
    public class AnnoView : Form
    {
        public BITiffCtrl BiTiff = new BITiffCtrl();
        public BIDIBCtrl BiDIB = new BIDIBCtrl();
        public BIPDFCtrl BiPDF = new BIPDFCtrl();
        public AxBIDisp BiDisp = new AxBIDisp();
        public AxRalnoLix RalnoLix = new AxRalnoLix();
        public short m_nNumOfPages;
        public int m_ImageType;
        public short m_nCurrentImage;
        readonly AnnoDoc myDoc;

        public AnnoView(AnnoDoc doc, MainWindow mainWin)
        {
            myDoc = doc;
            MdiParent = mainWin;
            ClientSize = new System.Drawing.Size(700, 500);
            KeyPreview = true;
            ((ISupportInitialize)RalnoLix).BeginInit();
            ((ISupportInitialize)RalnoLix).EndInit();
            BiDisp.Dock = DockStyle.Fill;
            Controls.Add(BiDisp);
            Controls.Add(RalnoLix);
            BiDisp.PaintEvent += (sender, e) => RalnoLix.AnnoUIOnPaint(e.hDC);
            BiDisp.MouseDownEvent += (sender, e) => Mouse(hDC => RalnoLix.OnMouseDown(hDC, e.button, e.shift, BiDisp.MouseX, BiDisp.MouseY));
            BiDisp.MouseMoveEvent += (sender, e) => Mouse(hDC => RalnoLix.OnMouseMove(hDC, e.button, e.shift, BiDisp.MouseX, BiDisp.MouseY));
            BiDisp.MouseUpEvent += (sender, e) => Mouse(hDC => RalnoLix.OnMouseUp(hDC, e.button, e.shift, BiDisp.MouseX, BiDisp.MouseY));
            KeyDown += AnnoView_KeyDown;
        }

        /// <summary>Hands the mouse to the annotation on the display's DC, and repaints when it asks.</summary>
        void Mouse(Func<long, bool> handle)
        {
            long hDC = BiDisp.GetDC();
            bool recalc = handle(hDC);
            BiDisp.ReleaseDC(hDC);
            if (recalc) BiDisp.UpdateControl(0, 0, 0, 0);
        }

        void AnnoView_KeyDown(object sender, KeyEventArgs e)
        {
            if (e.KeyCode == Keys.PageDown) myDoc.LoadPage((short)(m_nCurrentImage + 1));
            if (e.KeyCode == Keys.PageUp) myDoc.LoadPage((short)(m_nCurrentImage - 1));
        }

        /// <summary>Readies the annotation for the page shown and names file, pages and page in the title.</summary>
        public void AfterLoadImage()
        {
            RalnoLix.AnnoSetDPI(BiDisp.hDib);
            RalnoLix.AnnoUISetExtent(BiDisp.ImageWidth, BiDisp.ImageHeight);
            RalnoLix.AnnoUIEnableUI(true);
            RalnoLix.AnnoUIEnableDrawFrames(true);
            RalnoLix.AnnoUISetChange(false);
            RalnoLix.AnnoUISetRecalc(true);
            BiDisp.UpdateControl(0, 0, 0, 0);
            Text = myDoc.szFileName + " - " + m_nNumOfPages + ":" + (m_nCurrentImage + 1);
        }
    }
}
