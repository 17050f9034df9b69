using System;
using System.Drawing;
using System.Windows.Forms;

namespace Annotation
{
    /// <summary>
    /// MDI child window showing one page of an AnnoDoc: the page's DIB pixel to pixel (scrolled), its
    /// paint, mouse and keys handed to the page's annotation layer; Page Down and Page Up turn the pages.
    /// </summary>
    public class AnnoView : Form
    {
        public AnnoData RalnoLix;
        public IntPtr hDib;
        public short m_nNumOfPages;
        public int m_ImageType;
        public short m_nCurrentImage;
        const byte UndoLevel = 8;
        readonly AnnoDoc myDoc;
        Bitmap image;

        public AnnoView(AnnoDoc doc, MainWindow mainWin)
        {
            myDoc = doc;
            MdiParent = mainWin;
            ClientSize = new Size(700, 500);
            AutoScroll = true;
            DoubleBuffered = true;
            FormClosed += (sender, e) =>
            {
                RalnoLix?.Dispose();
                RalnoLix = null;
                hDib = Win32.GlobalFree(hDib);
            };
        }

        /// <summary>Shows the DIB, which the view keeps as hDib.</summary>
        public void DisplayImage(IntPtr hDIB, int flags)
        {
            hDib = hDIB;
            image?.Dispose();
            image = BiDisp.DIBToImage(hDIB);
            AutoScrollMinSize = image.Size;
            Invalidate();
        }

        /// <summary>Readies the annotation for the page shown and names file, pages and page in the title.</summary>
        public void AfterLoadImage()
        {
            if (RalnoLix != null)
            {
                BiDIB.BITMAPINFOHEADER header = BiDIB.GetBitmapInfoHeader(hDib);
                RalnoLix.SetDPI(hDib);
                RalnoLix.SetExtent((uint)header.biWidth, (uint)Math.Abs(header.biHeight));
                RalnoLix.SetDisplayWindow(Handle);
                RalnoLix.EnableUI(true);
                RalnoLix.EnableDrawFrames(true);
            }
            Text = myDoc.szFileName + " - " + m_nNumOfPages + ":" + (m_nCurrentImage + 1);
            Invalidate();
        }

        /// <summary>The page's annotation starts with no undo history.</summary>
        public void ResetUndoStack()
        {
            RalnoLix?.SetUndoLevel(0);
            RalnoLix?.SetUndoLevel(UndoLevel);
        }

        protected override void OnPaint(PaintEventArgs e)
        {
            if (image != null) e.Graphics.DrawImage(image, AutoScrollPosition.X, AutoScrollPosition.Y, image.Width, image.Height);
            RalnoLix?.OnPaint(e.Graphics);
        }

        /// <summary>Hands the mouse or a key to the annotation on the view's DC, and repaints when it asks.</summary>
        void Annotate(Func<IntPtr, bool> handle)
        {
            if (RalnoLix == null) return;
            IntPtr hDC = Win32.GetDC(Handle);
            bool redraw = handle(hDC);
            Win32.ReleaseDC(Handle, hDC);
            if (redraw) Invalidate();
        }

        BiDisp.POINT ImagePoint(MouseEventArgs e)
        {
            return new BiDisp.POINT { x = e.X - AutoScrollPosition.X, y = e.Y - AutoScrollPosition.Y };
        }

        protected override void OnMouseDown(MouseEventArgs e)
        {
            base.OnMouseDown(e);
            if (e.Button == MouseButtons.Left && e.Clicks == 2) Annotate(hDC => RalnoLix.OnLButtonDblClk(hDC, ImagePoint(e)));
            else if (e.Button == MouseButtons.Left) Annotate(hDC => RalnoLix.OnLButtonDown(hDC, ImagePoint(e)));
            else if (e.Button == MouseButtons.Right) Annotate(hDC => RalnoLix.OnRButtonDownExt(hDC, Handle, IntPtr.Zero, ImagePoint(e)));
        }

        protected override void OnMouseMove(MouseEventArgs e)
        {
            base.OnMouseMove(e);
            Annotate(hDC => RalnoLix.OnMouseMove(hDC, ImagePoint(e)));
        }

        protected override void OnMouseUp(MouseEventArgs e)
        {
            base.OnMouseUp(e);
            if (e.Button == MouseButtons.Left) Annotate(hDC => RalnoLix.OnLButtonUp(hDC, ImagePoint(e)));
        }

        protected override void OnKeyDown(KeyEventArgs e)
        {
            base.OnKeyDown(e);
            if (e.KeyCode == Keys.PageDown) myDoc.LoadPage((short)(m_nCurrentImage + 1));
            else if (e.KeyCode == Keys.PageUp) myDoc.LoadPage((short)(m_nCurrentImage - 1));
            else Annotate(hDC => RalnoLix.OnKeyDown(hDC, (uint)e.KeyCode, e.Shift));
        }

        protected override void OnKeyPress(KeyPressEventArgs e)
        {
            base.OnKeyPress(e);
            Annotate(hDC => RalnoLix.OnChar(hDC, e.KeyChar));
        }

        protected override void OnKeyUp(KeyEventArgs e)
        {
            base.OnKeyUp(e);
            Annotate(hDC => RalnoLix.OnKeyUp(hDC, (uint)e.KeyCode, e.Shift));
        }
    }
}
