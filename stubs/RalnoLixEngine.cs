// Stand-in for the annotation control's engine (behind RalnoLixControl): annotation objects per
// page and layer, drawn plainly on the display's device context, selected with the mouse, kept
// in TIFF files and raising the control's events to the advised sinks.
using System;
using System.Collections.Generic;
using System.Drawing;
using System.IO;
using System.Runtime.InteropServices.ComTypes;
using SyneVel;
using Color = System.Drawing.Color;

namespace Stubs
{
    public class AnnoObject
    {
        public short Page;
        public short Layer;
        public short Type;
        public Rectangle Bounds;
        public int Color;
        public int LineWidth = 1;
        public string Text = "";

        public void Write(BinaryWriter writer)
        {
            writer.Write(Page); writer.Write(Layer); writer.Write(Type);
            writer.Write(Bounds.X); writer.Write(Bounds.Y); writer.Write(Bounds.Width); writer.Write(Bounds.Height);
            writer.Write(Color); writer.Write(LineWidth); writer.Write(Text);
        }

        public static AnnoObject Read(BinaryReader reader)
        {
            AnnoObject o = new AnnoObject();
            o.Page = reader.ReadInt16(); o.Layer = reader.ReadInt16(); o.Type = reader.ReadInt16();
            o.Bounds = new Rectangle(reader.ReadInt32(), reader.ReadInt32(), reader.ReadInt32(), reader.ReadInt32());
            o.Color = reader.ReadInt32(); o.LineWidth = reader.ReadInt32(); o.Text = reader.ReadString();
            return o;
        }

        public System.Drawing.Color DrawColor
        {
            get { return System.Drawing.Color.FromArgb(Color & 0xFF, (Color >> 8) & 0xFF, (Color >> 16) & 0xFF); }
        }

        public void Draw(Graphics g)
        {
            using (Pen pen = new Pen(DrawColor, LineWidth))
            using (Brush brush = new SolidBrush(DrawColor))
            {
                switch ((ObjectType)Type)
                {
                    case ObjectType.aotWout:
                    case ObjectType.aotNote:
                        g.FillRectangle(brush, Bounds);
                        break;
                    case ObjectType.aotHighlight:
                        using (Brush light = new SolidBrush(System.Drawing.Color.FromArgb(96, DrawColor)))
                            g.FillRectangle(light, Bounds);
                        break;
                    case ObjectType.aotLine:
                        g.DrawLine(pen, Bounds.Left, Bounds.Top, Bounds.Right, Bounds.Bottom);
                        break;
                    case ObjectType.aotCircle:
                        g.DrawEllipse(pen, Bounds);
                        break;
                    default:
                        g.DrawRectangle(pen, Bounds);
                        break;
                }
                if (Text.Length > 0)
                    using (Font font = new Font("Arial", 10))
                        g.DrawString(Text, font, brush, Bounds);
            }
        }
    }

    public class RalnoLixEngine : IConnectionPointContainer, IConnectionPoint
    {
        const int DefaultTag = 65001;
        List<AnnoObject> objects = new List<AnnoObject>();
        AnnoObject selected;
        short page;
        short userMode = (short)UserModes.mDesign;
        short undoLevel;
        float dpi = 96;
        Size extent;
        bool enableUI, drawFrames, changed, recalc;
        Rectangle updateRect;
        readonly Dictionary<int, _DRalnoLixEvents> sinks = new Dictionary<int, _DRalnoLixEvents>();
        int nextCookie;

        short newType;
        int color = Palette[(int)SyneVel.Color.acoRed];

        /// <summary>RGB values (0x00BBGGRR) of the SyneVel.Color choices, in their order.</summary>
        public static readonly int[] Palette = { 0x000000, 0x404040, 0xFF0000, 0x0000FF, 0x800080, 0x008000, 0xFFFF00, 0x00FFFF, 0xC0C0C0, 0xFFFFFF };

        public StampMode StampMode { get; set; }

        /// <summary>The SyneVel.Color of the selected object, or of the next one; -1 for another colour.</summary>
        public int AnnoUIGetColor()
        {
            return Array.IndexOf(Palette, selected != null ? selected.Color : color);
        }

        /// <summary>The kind of object the mouse draws next; 0 while it selects.</summary>
        public short AnnoUIGetType()
        {
            return newType;
        }

        // ---- connection points: the control's event source ----

        public void EnumConnectionPoints(out IEnumConnectionPoints ppEnum)
        {
            throw new NotImplementedException();
        }

        public void FindConnectionPoint(ref Guid riid, out IConnectionPoint ppCP)
        {
            ppCP = riid == typeof(_DRalnoLixEvents).GUID ? this : null;
        }

        public void GetConnectionInterface(out Guid pIID)
        {
            pIID = typeof(_DRalnoLixEvents).GUID;
        }

        public void GetConnectionPointContainer(out IConnectionPointContainer ppCPC)
        {
            ppCPC = this;
        }

        public void Advise(object pUnkSink, out int pdwCookie)
        {
            pdwCookie = ++nextCookie;
            sinks[pdwCookie] = (_DRalnoLixEvents)pUnkSink;
        }

        public void Unadvise(int dwCookie)
        {
            sinks.Remove(dwCookie);
        }

        public void EnumConnections(out IEnumConnections ppEnum)
        {
            throw new NotImplementedException();
        }

        // ---- state the view sets when it shows a page ----

        public void AnnoSetDPI(long hDib)
        {
            Bitmap image = HandleTable.Get<Bitmap>(hDib);
            if (image != null) dpi = image.HorizontalResolution;
        }

        public void AnnoUISetExtent(int width, int height)
        {
            extent = new Size(width, height);
        }

        public void AnnoSelectPage(short page)
        {
            this.page = page;
            selected = null;
        }

        public void AnnoUIEnableUI(bool flag)
        {
            enableUI = flag;
        }

        public void AnnoUIEnableDrawFrames(bool flag)
        {
            drawFrames = flag;
        }

        public void AnnoUISetChange(bool flag)
        {
            changed = flag;
        }

        public bool AnnoUIGetSaved()
        {
            return changed;
        }

        public void AnnoUISetRecalc(bool flag)
        {
            recalc = flag;
        }

        public bool SetUndoLevel(short level)
        {
            if (level < 0) return false;
            undoLevel = level;
            return true;
        }

        public bool AnnoUISetUserMode(short mode)
        {
            if (mode != (short)UserModes.mDesign && mode != (short)UserModes.mRun) return false;
            userMode = mode;
            return true;
        }

        public short AnnoUIGetUserMode()
        {
            return userMode;
        }

        public void AnnoUIGetUpdateRect(ref int left, ref int top, ref int right, ref int bottom)
        {
            left = updateRect.Left; top = updateRect.Top; right = updateRect.Right; bottom = updateRect.Bottom;
        }

        IEnumerable<AnnoObject> PageObjects()
        {
            return objects.FindAll(o => o.Page == page);
        }

        // ---- painting and input ----

        public void AnnoUIOnPaint(long hDC)
        {
            Graphics g = HandleTable.Get<Graphics>(hDC);
            if (g == null) return;
            foreach (AnnoObject o in PageObjects())
                o.Draw(g);
            if (selected != null && drawFrames)
                using (Pen frame = new Pen(Color.Black) { DashStyle = System.Drawing.Drawing2D.DashStyle.Dot })
                    g.DrawRectangle(frame, Rectangle.Inflate(selected.Bounds, 2, 2));
            recalc = false;
        }

        AnnoObject HitTest(int x, int y)
        {
            AnnoObject hit = null;
            foreach (AnnoObject o in PageObjects())
                if (Rectangle.Inflate(o.Bounds, 3, 3).Contains(x, y)) hit = o;
            return hit;
        }

        /// <summary>A press selects the object under the mouse; true when the selection changed.</summary>
        public bool OnMouseDown(long hDC, short button, short shift, int x, int y)
        {
            if (!enableUI) return false;
            AnnoObject hit = HitTest(x, y);
            bool redraw = hit != selected;
            Rectangle old = selected == null ? Rectangle.Empty : selected.Bounds;
            selected = hit;
            updateRect = Rectangle.Union(old, hit == null ? Rectangle.Empty : hit.Bounds);
            return redraw;
        }

        public bool OnMouseMove(long hDC, short button, short shift, int x, int y)
        {
            return false;
        }

        public bool OnMouseUp(long hDC, short button, short shift, int x, int y)
        {
            return false;
        }

        public bool OnMouseDblClick(long hDC, short button, short shift, int x, int y)
        {
            return false;
        }

        public bool AnnoUIOnKeyDown(long hDC, short keyCode, short shift)
        {
            return false;
        }

        public bool AnnoUIOnChar(long hDC, short keyCode)
        {
            return false;
        }

        public bool AnnoUIOnKeyUp(long hDC, short keyCode, short shift)
        {
            return false;
        }

        // ---- custom menus ----

        readonly Dictionary<long, List<string>> menus = new Dictionary<long, List<string>>();

        public int AnnoGetMenuItemsCount(long menu)
        {
            return menus.ContainsKey(menu) ? menus[menu].Count : -1;
        }

        public void AnnoDeleteCustomMenu(long menu)
        {
            menus.Remove(menu);
        }

        // ---- saving and loading: the objects' bytes kept in a private TIFF tag ----

        byte[] Save(IEnumerable<AnnoObject> list)
        {
            MemoryStream stream = new MemoryStream();
            using (BinaryWriter writer = new BinaryWriter(stream))
            {
                List<AnnoObject> items = new List<AnnoObject>(list);
                writer.Write(items.Count);
                foreach (AnnoObject o in items) o.Write(writer);
            }
            return stream.ToArray();
        }

        static List<AnnoObject> Load(byte[] data)
        {
            List<AnnoObject> list = new List<AnnoObject>();
            if (data == null) return list;
            using (BinaryReader reader = new BinaryReader(new MemoryStream(data)))
            {
                int count = reader.ReadInt32();
                for (int i = 0; i < count; i++) list.Add(AnnoObject.Read(reader));
            }
            return list;
        }

        public bool AnnoSaveToFile(string fileName)
        {
            try
            {
                File.WriteAllBytes(fileName, Save(objects));
            }
            catch (IOException)
            {
                return false;
            }
            changed = false;
            return true;
        }

        public bool AnnoLoadFromFile(string fileName)
        {
            if (!File.Exists(fileName)) return false;
            objects = Load(File.ReadAllBytes(fileName));
            selected = null;
            changed = false;
            return true;
        }

        static int Tag(short tagID)
        {
            return tagID == 0 ? DefaultTag : tagID;
        }

        public bool AnnoLoadFromTiff(string fileName, short tagID)
        {
            byte[] data;
            if (!BITiffCtrl.ReadTag(fileName, Tag(tagID), out data)) return false;
            objects = Load(data);
            selected = null;
            changed = false;
            return true;
        }

        public bool AnnoSaveToTiff(string fileName, short tagID)
        {
            if (!BITiffCtrl.WriteTag(fileName, Tag(tagID), Save(objects))) return false;
            changed = false;
            return true;
        }

        /// <summary>Saves the objects of annoPage as those of tiffPage, alone or added to the ones saved.</summary>
        public bool AnnoSaveToTiffExt(string fileName, short tagID, short savingType, int annoPage, int tiffPage)
        {
            byte[] data;
            List<AnnoObject> saved = savingType == (short)SaveAnnoToTiffModes.SAVE_ANNO_APPEND && BITiffCtrl.ReadTag(fileName, Tag(tagID), out data)
                ? Load(data) : new List<AnnoObject>();
            foreach (AnnoObject o in Load(Save(objects.FindAll(o => o.Page == annoPage))))
            {
                o.Page = (short)tiffPage;
                saved.Add(o);
            }
            if (!BITiffCtrl.WriteTag(fileName, Tag(tagID), Save(saved))) return false;
            changed = false;
            return true;
        }
    }
}
