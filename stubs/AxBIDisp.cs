// Stand-in for the image display ActiveX control AxBIDISPLib.AxBIDisp: a plain Control that shows
// the image of its hDib in one of its view modes, zoomed, with a magnifying glass and rulers, hands
// out device contexts (Graphics in the HandleTable, drawing in image coordinates), raises its paint,
// mouse and key events with the mouse in image coordinates, and flips, inverts and rotates the image
// with as many undo levels as it is given.
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Drawing.Drawing2D;
using System.Drawing.Imaging;
using System.Runtime.InteropServices;
using System.Windows.Forms;
using Stubs;

namespace AxBIDISPLib
{
    public class _DBIDispEvents_PaintEvent
    {
        public long hDC;
        public _DBIDispEvents_PaintEvent(long hDC) { this.hDC = hDC; }
    }

    /// <summary>What the key and mouse events carry besides their own kind.</summary>
    public class _DBIDispEvents_KeyEvent
    {
        public short keyCode;
        public short shift;
        public _DBIDispEvents_KeyEvent(short keyCode, short shift) { this.keyCode = keyCode; this.shift = shift; }
    }

    public class _DBIDispEvents_KeyDownEvent : _DBIDispEvents_KeyEvent
    {
        public _DBIDispEvents_KeyDownEvent(short keyCode, short shift) : base(keyCode, shift) { }
    }

    public class _DBIDispEvents_KeyUpEvent : _DBIDispEvents_KeyEvent
    {
        public _DBIDispEvents_KeyUpEvent(short keyCode, short shift) : base(keyCode, shift) { }
    }

    public class _DBIDispEvents_KeyPressEvent
    {
        public short keyAscii;
        public _DBIDispEvents_KeyPressEvent(short keyAscii) { this.keyAscii = keyAscii; }
    }

    public class _DBIDispEvents_MouseEvent
    {
        public short button;
        public short shift;
        public _DBIDispEvents_MouseEvent(short button, short shift) { this.button = button; this.shift = shift; }
    }

    public class _DBIDispEvents_MouseDownEvent : _DBIDispEvents_MouseEvent
    {
        public _DBIDispEvents_MouseDownEvent(short button, short shift) : base(button, shift) { }
    }

    public class _DBIDispEvents_MouseMoveEvent : _DBIDispEvents_MouseEvent
    {
        public _DBIDispEvents_MouseMoveEvent(short button, short shift) : base(button, shift) { }
    }

    public class _DBIDispEvents_MouseUpEvent : _DBIDispEvents_MouseEvent
    {
        public _DBIDispEvents_MouseUpEvent(short button, short shift) : base(button, shift) { }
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
        float scale = 1;
        int viewMode;
        Point mouse;
        readonly List<KeyValuePair<Bitmap, short>> undo = new List<KeyValuePair<Bitmap, short>>();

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

        /// <summary>
        /// Only holds what the designer assigns: nothing here reads it and no control state is
        /// loaded from it, whereas AxHost.OcxState hands its saved state to the ActiveX control it
        /// hosts.
        /// </summary>
        [Browsable(false)]
        public System.Windows.Forms.AxHost.State OcxState { get; set; }
        public string FileName { get; set; }
        public bool Cut { get; set; }
        /// <summary>While not 0, a left click zooms in and a right click zooms out.</summary>
        public int Zoom { get; set; }
        /// <summary>While not 0, a glass shows the image twice as large around the mouse.</summary>
        public int Magnify { get; set; }
        public bool Rulers { get; set; }

        /// <summary>0 pixel to pixel, 1 fit to window, 2 fit into width, 3 scale to the image's DPI, 4 centred.</summary>
        public int ViewMode
        {
            get { return viewMode; }
            set { viewMode = value; scale = 1; Invalidate(); }
        }
        public bool Mapping { get; set; }
        public int MouseX { get; private set; }
        public int MouseY { get; private set; }

        public long hDib
        {
            get { return dib; }
            set
            {
                if (value != dib) ClearUndo();
                dib = value;
                Invalidate();
            }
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
            while (undo.Count > Math.Max(0, (int)undoLevel)) { undo[0].Key.Dispose(); undo.RemoveAt(0); }
        }

        public void ZoomIn()
        {
            scale *= 1.25f;
            Invalidate();
        }

        public void ZoomOut()
        {
            scale /= 1.25f;
            Invalidate();
        }

        /// <summary>Image to screen, by the view mode and the zoom.</summary>
        Matrix ImageToScreen()
        {
            Bitmap image = Image;
            float s = scale, x = 0, y = 0;
            if (image != null)
            {
                if (viewMode == 1) s *= Math.Min((float)Width / image.Width, (float)Height / image.Height);
                if (viewMode == 2) s *= (float)Width / image.Width;
                if (viewMode == 3 && image.HorizontalResolution > 0) s *= 96f / image.HorizontalResolution;
                if (viewMode == 4)
                {
                    x = Math.Max(0, (Width - image.Width * s) / 2);
                    y = Math.Max(0, (Height - image.Height * s) / 2);
                }
            }
            return new Matrix(s, 0, 0, s, x, y);
        }

        // ---- image changes, each undoable ----

        void ClearUndo()
        {
            foreach (KeyValuePair<Bitmap, short> entry in undo) entry.Key.Dispose();
            undo.Clear();
        }

        void Remember(short kind)
        {
            if (undoLevel <= 0) return;
            undo.Add(new KeyValuePair<Bitmap, short>((Bitmap)Image.Clone(), kind));
            while (undo.Count > undoLevel) { undo[0].Key.Dispose(); undo.RemoveAt(0); }
        }

        /// <summary>
        /// Replaces the image by its flipped or turned copy (libgdiplus's RotateFlip corrupts its
        /// memory on 1-bit images): kind 1 flip horizontal, 2 flip vertical, 4, 5, 6 clockwise by
        /// 90, 180, 270 degrees.
        /// </summary>
        void Change(short kind)
        {
            Bitmap image = Image;
            if (image == null) return;
            Remember(kind);
            int w = image.Width, h = image.Height, bits = System.Drawing.Image.GetPixelFormatSize(image.PixelFormat);
            bool turned = kind == 4 || kind == 6;
            Bitmap result = new Bitmap(turned ? h : w, turned ? w : h, image.PixelFormat);
            result.SetResolution(image.HorizontalResolution, image.VerticalResolution);
            if (bits <= 8) result.Palette = image.Palette;
            BitmapData from = image.LockBits(new Rectangle(0, 0, w, h), ImageLockMode.ReadOnly, image.PixelFormat);
            BitmapData to = result.LockBits(new Rectangle(0, 0, result.Width, result.Height), ImageLockMode.WriteOnly, image.PixelFormat);
            byte[] source = new byte[from.Stride * h], target = new byte[to.Stride * result.Height];
            Marshal.Copy(from.Scan0, source, 0, source.Length);
            for (int y = 0; y < result.Height; y++)
            {
                for (int x = 0; x < result.Width; x++)
                {
                    int sx = kind == 1 || kind == 5 ? w - 1 - x : kind == 4 ? y : kind == 6 ? w - 1 - y : x;
                    int sy = kind == 2 || kind == 5 ? h - 1 - y : kind == 4 ? h - 1 - x : kind == 6 ? x : y;
                    if (bits == 1)
                    {
                        if ((source[sy * from.Stride + sx / 8] & (0x80 >> (sx % 8))) != 0)
                            target[y * to.Stride + x / 8] |= (byte)(0x80 >> (x % 8));
                    }
                    else
                        Array.Copy(source, sy * from.Stride + sx * bits / 8, target, y * to.Stride + x * bits / 8, bits / 8);
                }
            }
            Marshal.Copy(target, 0, to.Scan0, target.Length);
            image.UnlockBits(from);
            result.UnlockBits(to);
            HandleTable.Replace(dib, result);
            image.Dispose();
            Invalidate();
        }

        public void FlipHorizontal()
        {
            Change(1);
        }

        public void FlipVertical()
        {
            Change(2);
        }

        /// <summary>Clockwise by 90, 180 or 270 degrees.</summary>
        public void Rotate(int degrees)
        {
            Change((short)(3 + degrees / 90));
        }

        /// <summary>Every pixel's colour turned to its opposite (the bits of a 1-bit image).</summary>
        public void Invert()
        {
            Bitmap image = Image;
            if (image == null) return;
            Remember(3);
            BitmapData data = image.LockBits(new Rectangle(0, 0, image.Width, image.Height), ImageLockMode.ReadWrite, image.PixelFormat);
            byte[] bytes = new byte[data.Stride * data.Height];
            Marshal.Copy(data.Scan0, bytes, 0, bytes.Length);
            bool alpha = System.Drawing.Image.IsAlphaPixelFormat(image.PixelFormat);
            for (int i = 0; i < bytes.Length; i++)
                if (!alpha || i % 4 != 3) bytes[i] = (byte)~bytes[i];
            Marshal.Copy(bytes, 0, data.Scan0, bytes.Length);
            image.UnlockBits(data);
            Invalidate();
        }

        /// <summary>
        /// Brings back the image as it was before its last change; returns what that change was:
        /// 0 none, 1 flip horizontal, 2 flip vertical, 3 invert, 4, 5, 6 rotation by 90, 180, 270.
        /// </summary>
        public short UndoImage()
        {
            if (undo.Count == 0 || Image == null) return 0;
            KeyValuePair<Bitmap, short> last = undo[undo.Count - 1];
            undo.RemoveAt(undo.Count - 1);
            Bitmap image = Image;
            using (Bitmap before = last.Key)
            {
                Bitmap restored = (Bitmap)before.Clone();
                HandleTable.Replace(dib, restored);
                image.Dispose();
            }
            Invalidate();
            return last.Value;
        }

        /// <summary>Draws the image into the area, and raises the paint event on that Graphics.</summary>
        public void DrawImageTo(Graphics g, Rectangle area)
        {
            Bitmap image = Image;
            if (image == null) return;
            float s = Math.Min((float)area.Width / image.Width, (float)area.Height / image.Height);
            g.TranslateTransform(area.X, area.Y);
            g.ScaleTransform(s, s);
            PaintImage(g, image);
        }

        void PaintImage(Graphics g, Bitmap image)
        {
            g.DrawImage(image, 0, 0, image.Width, image.Height);
            long hDC = HandleTable.Add(new DeviceContext { Graphics = g, Window = this });
            try
            {
                if (PaintEvent != null) PaintEvent(this, new _DBIDispEvents_PaintEvent(hDC));
            }
            finally
            {
                HandleTable.Remove(hDC);
            }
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

        public void UpdateControl(int left, int top, int right, int bottom)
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
            using (Matrix toScreen = ImageToScreen())
            {
                e.Graphics.Transform = toScreen;
                PaintImage(e.Graphics, image);
                e.Graphics.ResetTransform();
                if (Magnify != 0) DrawGlass(e.Graphics, image, toScreen);
                if (Rulers) DrawRulers(e.Graphics, toScreen.Elements[0], toScreen.OffsetX, toScreen.OffsetY);
            }
        }

        /// <summary>A square around the mouse showing the image twice as large as the view does.</summary>
        void DrawGlass(Graphics g, Bitmap image, Matrix toScreen)
        {
            Rectangle glass = new Rectangle(mouse.X - 60, mouse.Y - 60, 120, 120);
            GraphicsState state = g.Save();
            g.SetClip(glass);
            g.Clear(BackColor);
            g.TranslateTransform(mouse.X, mouse.Y);
            g.ScaleTransform(2, 2);
            g.TranslateTransform(-mouse.X, -mouse.Y);
            g.MultiplyTransform(toScreen);
            g.DrawImage(image, 0, 0, image.Width, image.Height);
            g.Restore(state);
            g.DrawRectangle(Pens.Black, glass);
        }

        /// <summary>Rulers along the top and the left, marked every 10 image pixels and numbered every 100.</summary>
        void DrawRulers(Graphics g, float s, float x0, float y0)
        {
            g.FillRectangle(Brushes.LightYellow, 0, 0, Width, 16);
            g.FillRectangle(Brushes.LightYellow, 0, 0, 16, Height);
            using (Font font = new Font("Arial", 7))
            {
                for (int at = 0; at * s + x0 < Width || at * s + y0 < Height; at += 10)
                {
                    int length = at % 100 == 0 ? 12 : at % 50 == 0 ? 8 : 4;
                    g.DrawLine(Pens.Black, at * s + x0, 16 - length, at * s + x0, 16);
                    g.DrawLine(Pens.Black, 16 - length, at * s + y0, 16, at * s + y0);
                    if (at % 100 == 0 && at > 0) g.DrawString(at.ToString(), font, Brushes.Black, at * s + x0 + 1, 0);
                }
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
            mouse = e.Location;
            if (Magnify != 0) Invalidate();
            if (MouseMoveEvent != null) MouseMoveEvent(this, new _DBIDispEvents_MouseMoveEvent(Button(e.Button), Shift()));
        }

        protected override void OnMouseUp(MouseEventArgs e)
        {
            base.OnMouseUp(e);
            TrackMouse(e);
            if (Zoom != 0 && e.Button == MouseButtons.Left) ZoomIn();
            if (Zoom != 0 && e.Button == MouseButtons.Right) ZoomOut();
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
