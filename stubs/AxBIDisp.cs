// Stand-in for the image display ActiveX control AxBIDISPLib.AxBIDisp: a plain Control that shows
// the image of its hDib, hands out device contexts (Graphics in the HandleTable, drawing in image
// coordinates) and raises its paint, mouse and key events with the mouse in image coordinates.
using System;
using System.ComponentModel;
using System.Drawing;
using System.Drawing.Drawing2D;
using System.Windows.Forms;
using Stubs;

namespace AxBIDISPLib
{
    public class _DBIDispEvents_PaintEvent
    {
        public long hDC;
        public _DBIDispEvents_PaintEvent(long hDC) { this.hDC = hDC; }
    }

    public class _DBIDispEvents_KeyDownEvent
    {
        public short keyCode;
        public short shift;
        public _DBIDispEvents_KeyDownEvent(short keyCode, short shift) { this.keyCode = keyCode; this.shift = shift; }
    }

    public class _DBIDispEvents_KeyUpEvent
    {
        public short keyCode;
        public short shift;
        public _DBIDispEvents_KeyUpEvent(short keyCode, short shift) { this.keyCode = keyCode; this.shift = shift; }
    }

    public class _DBIDispEvents_KeyPressEvent
    {
        public short keyAscii;
        public _DBIDispEvents_KeyPressEvent(short keyAscii) { this.keyAscii = keyAscii; }
    }

    public class _DBIDispEvents_MouseDownEvent
    {
        public short button;
        public short shift;
        public _DBIDispEvents_MouseDownEvent(short button, short shift) { this.button = button; this.shift = shift; }
    }

    public class _DBIDispEvents_MouseMoveEvent
    {
        public short button;
        public short shift;
        public _DBIDispEvents_MouseMoveEvent(short button, short shift) { this.button = button; this.shift = shift; }
    }

    public class _DBIDispEvents_MouseUpEvent
    {
        public short button;
        public short shift;
        public _DBIDispEvents_MouseUpEvent(short button, short shift) { this.button = button; this.shift = shift; }
    }

    public delegate void _DBIDispEvents_PaintEventHandler(object sender, _DBIDispEvents_PaintEvent e);
    public delegate void _DBIDispEvents_KeyDownEventHandler(object sender, _DBIDispEvents_KeyDownEvent e);
    public delegate void _DBIDispEvents_KeyUpEventHandler(object sender, _DBIDispEvents_KeyUpEvent e);
    public delegate void _DBIDispEvents_KeyPressEventHandler(object sender, _DBIDispEvents_KeyPressEvent e);
    public delegate void _DBIDispEvents_MouseDownEventHandler(object sender, _DBIDispEvents_MouseDownEvent e);
    public delegate void _DBIDispEvents_MouseMoveEventHandler(object sender, _DBIDispEvents_MouseMoveEvent e);
    public delegate void _DBIDispEvents_MouseUpEventHandler(object sender, _DBIDispEvents_MouseUpEvent e);

    public class AxBIDisp : Control, ISupportInitialize
    {
        long dib;
        short undoLevel;

        public event _DBIDispEvents_PaintEventHandler PaintEvent;
        public event _DBIDispEvents_KeyDownEventHandler KeyDownEvent;
        public event _DBIDispEvents_KeyUpEventHandler KeyUpEvent;
        public event _DBIDispEvents_KeyPressEventHandler KeyPressEvent;
        public event _DBIDispEvents_MouseDownEventHandler MouseDownEvent;
        public event _DBIDispEvents_MouseMoveEventHandler MouseMoveEvent;
        public event _DBIDispEvents_MouseUpEventHandler MouseUpEvent;
        public event EventHandler DblClick;

        public AxBIDisp()
        {
            SetStyle(ControlStyles.AllPaintingInWmPaint | ControlStyles.UserPaint | ControlStyles.OptimizedDoubleBuffer | ControlStyles.Selectable, true);
            BackColor = Color.White;
        }

        [Browsable(false)]
        public System.Windows.Forms.AxHost.State OcxState { get; set; }
        public string FileName { get; set; }
        public bool Cut { get; set; }
        public int Zoom { get; set; }
        public int Magnify { get; set; }
        public bool Mapping { get; set; }
        public int MouseX { get; private set; }
        public int MouseY { get; private set; }

        public long hDib
        {
            get { return dib; }
            set { dib = value; Invalidate(); }
        }

        Bitmap Image
        {
            get { return HandleTable.Get<Bitmap>(dib); }
        }

        public int ImageWidth
        {
            get { return Image == null ? 0 : Image.Width; }
        }

        public int ImageHeight
        {
            get { return Image == null ? 0 : Image.Height; }
        }

        public int ColorDepth
        {
            get { return Image == null ? 0 : System.Drawing.Image.GetPixelFormatSize(Image.PixelFormat); }
        }

        public void BeginInit()
        {
        }

        public void EndInit()
        {
        }

        public void SetUndoLevel(short level)
        {
            undoLevel = level;
        }

        /// <summary>Image to screen: the image is shown pixel for pixel from the top left.</summary>
        Matrix ImageToScreen()
        {
            return new Matrix();
        }

        /// <summary>A device context whose Graphics draws in image coordinates.</summary>
        public long GetDC()
        {
            Graphics graphics = CreateGraphics();
            graphics.Transform = ImageToScreen();
            return HandleTable.Add(new DeviceContext { Graphics = graphics, Window = this });
        }

        public void ReleaseDC(long hDC)
        {
            DeviceContext dc = HandleTable.Get<DeviceContext>(hDC);
            HandleTable.Remove(hDC);
            if (dc != null) dc.Graphics.Dispose();
        }

        public void UpdateControl(int top, int bottom, int left, int right)
        {
            Invalidate();
            Update();
        }

        public void SetCapture()
        {
            Capture = true;
        }

        public void ReleaseCapture()
        {
            Capture = false;
        }

        public void DropDIB(long hDib)
        {
            Bitmap image = HandleTable.Get<Bitmap>(hDib);
            HandleTable.Remove(hDib);
            if (image != null) image.Dispose();
        }

        protected override void OnPaint(PaintEventArgs e)
        {
            Bitmap image = Image;
            if (image == null) return;
            e.Graphics.Transform = ImageToScreen();
            e.Graphics.DrawImage(image, 0, 0, image.Width, image.Height);
            long hDC = HandleTable.Add(new DeviceContext { Graphics = e.Graphics, Window = this });
            try
            {
                if (PaintEvent != null) PaintEvent(this, new _DBIDispEvents_PaintEvent(hDC));
            }
            finally
            {
                HandleTable.Remove(hDC);
            }
        }

        static short Shift()
        {
            Keys keys = ModifierKeys;
            return (short)(((keys & Keys.Shift) != 0 ? 1 : 0) | ((keys & Keys.Control) != 0 ? 2 : 0) | ((keys & Keys.Alt) != 0 ? 4 : 0));
        }

        static short Button(MouseButtons buttons)
        {
            return (short)(((buttons & MouseButtons.Left) != 0 ? 1 : 0) | ((buttons & MouseButtons.Right) != 0 ? 2 : 0) | ((buttons & MouseButtons.Middle) != 0 ? 4 : 0));
        }

        void TrackMouse(MouseEventArgs e)
        {
            Point[] point = { e.Location };
            using (Matrix matrix = ImageToScreen())
            {
                matrix.Invert();
                matrix.TransformPoints(point);
            }
            MouseX = point[0].X;
            MouseY = point[0].Y;
        }

        protected override void OnMouseDown(MouseEventArgs e)
        {
            base.OnMouseDown(e);
            Focus();
            TrackMouse(e);
            if (MouseDownEvent != null) MouseDownEvent(this, new _DBIDispEvents_MouseDownEvent(Button(e.Button), Shift()));
        }

        protected override void OnMouseMove(MouseEventArgs e)
        {
            base.OnMouseMove(e);
            TrackMouse(e);
            if (MouseMoveEvent != null) MouseMoveEvent(this, new _DBIDispEvents_MouseMoveEvent(Button(e.Button), Shift()));
        }

        protected override void OnMouseUp(MouseEventArgs e)
        {
            base.OnMouseUp(e);
            TrackMouse(e);
            if (MouseUpEvent != null) MouseUpEvent(this, new _DBIDispEvents_MouseUpEvent(Button(e.Button), Shift()));
        }

        protected override void OnDoubleClick(EventArgs e)
        {
            base.OnDoubleClick(e);
            if (DblClick != null) DblClick(this, e);
        }

        protected override void OnKeyDown(KeyEventArgs e)
        {
            base.OnKeyDown(e);
            if (KeyDownEvent != null) KeyDownEvent(this, new _DBIDispEvents_KeyDownEvent((short)e.KeyCode, Shift()));
        }

        protected override void OnKeyUp(KeyEventArgs e)
        {
            base.OnKeyUp(e);
            if (KeyUpEvent != null) KeyUpEvent(this, new _DBIDispEvents_KeyUpEvent((short)e.KeyCode, Shift()));
        }

        protected override void OnKeyPress(KeyPressEventArgs e)
        {
            base.OnKeyPress(e);
            if (KeyPressEvent != null) KeyPressEvent(this, new _DBIDispEvents_KeyPressEvent((short)e.KeyChar));
        }
    }
}
