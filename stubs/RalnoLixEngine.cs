// Stand-in for the annotation control's engine (behind RalnoLixControl): annotation objects per
// page and layer, made with the mouse in design mode, drawn plainly on the display's device
// context, selected and edited, undone, copied through a clipboard, kept in .ann files and a
// private TIFF tag, burnt into images, with custom pop-up menus and the control's three events.
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Drawing.Drawing2D;
using System.Drawing.Imaging;
using System.IO;
using System.Runtime.InteropServices.ComTypes;
using System.Windows.Forms;
using SyneVel;
using Color = System.Drawing.Color;

namespace Stubs
{
    public class RalnoLixEngine : IConnectionPointContainer, IConnectionPoint
    {
        const int DefaultTag = 65001;
        /// <summary>RGB values (0x00BBGGRR) of the SyneVel.Color choices, in their order.</summary>
        public static readonly int[] Palette = { 0x000000, 0x404040, 0xFF0000, 0x0000FF, 0x800080, 0x008000, 0xFFFF00, 0x00FFFF, 0xC0C0C0, 0xFFFFFF };
        static byte[] clipboard;

        List<AnnoObject> objects = new List<AnnoObject>();
        readonly List<byte[]> undo = new List<byte[]>();
        AnnoObject selected, eventObject, drawing;
        Point dragFrom;
        bool moved;
        short page;
        int layer;
        short[] viewable = new short[0];
        short userMode = (short)UserModes.mDesign;
        short undoLevel = 8;
        float dpi = 96;
        Size extent;
        bool enableUI, drawFrames, changed, recalc;
        Rectangle updateRect;
        int lastError;
        readonly Dictionary<int, _DRalnoLixEvents> sinks = new Dictionary<int, _DRalnoLixEvents>();
        int nextCookie;
        // what the next object is made with
        AnnoObject settings = new AnnoObject { Color = Palette[(int)SyneVel.Color.acoRed] };

        // ---- connection points: the control's event source ----

        public void EnumConnectionPoints(out IEnumConnectionPoints ppEnum)
        {
            // Throwing here reaches a COM caller as E_NOTIMPL. A standard connection point
            // container instead hands back an enumerator over its connection points.
            throw new NotImplementedException();
        }

        public void FindConnectionPoint(ref Guid riid, out IConnectionPoint ppCP)
        {
            // An IID other than the event interface gives success with a null pointer in this
            // stub. The COM contract for IConnectionPointContainer is to fail with
            // CONNECT_E_NOCONNECTION.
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
            // A cookie that was never handed out, or was already released, is ignored here without
            // error. The COM contract for IConnectionPoint.Unadvise is to fail with
            // CONNECT_E_NOCONNECTION.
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

        /// <summary>True while the objects hold changes not yet saved.</summary>
        public bool AnnoUIGetSaved()
        {
            return changed;
        }

        public void AnnoUISetRecalc(bool flag)
        {
            recalc = flag;
        }

        public bool AnnoUISetUserMode(short mode)
        {
            if (mode != (short)UserModes.mDesign && mode != (short)UserModes.mRun) return Fail(LastErrorCodes.errInvalidPar);
            userMode = mode;
            selected = null;
            return true;
        }

        public int GetLastAnnoError()
        {
            return lastError;
        }

        bool Fail(LastErrorCodes code)
        {
            lastError = (int)code;
            return false;
        }

        public void AnnoUIGetUpdateRect(ref int left, ref int top, ref int right, ref int bottom)
        {
            left = updateRect.Left; top = updateRect.Top; right = updateRect.Right; bottom = updateRect.Bottom;
        }

        bool Viewable(AnnoObject o)
        {
            return o.Page == page && (viewable.Length == 0 || Array.IndexOf(viewable, o.Layer) >= 0);
        }

        List<AnnoObject> PageObjects()
        {
            return objects.FindAll(Viewable);
        }

        /// <summary>Marks the area of the objects before and after a change for repainting.</summary>
        bool Changed(params AnnoObject[] touched)
        {
            updateRect = Rectangle.Empty;
            foreach (AnnoObject o in touched)
                if (o != null) updateRect = updateRect.IsEmpty ? o.Bounds : Rectangle.Union(updateRect, o.Bounds);
            updateRect.Inflate(settings.LineWidth + 8, settings.LineWidth + 8);
            changed = true;
            return true;
        }

        // ---- undo: the objects as they stood before each change ----

        static byte[] Save(IEnumerable<AnnoObject> list)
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
            using (BinaryReader reader = new BinaryReader(new MemoryStream(data)))
            {
                int count = reader.ReadInt32();
                for (int i = 0; i < count; i++) list.Add(AnnoObject.Read(reader));
            }
            return list;
        }

        void Remember()
        {
            if (undoLevel <= 0) return;
            undo.Add(Save(objects));
            while (undo.Count > undoLevel) undo.RemoveAt(0);
        }

        public bool SetUndoLevel(short level)
        {
            if (level < 0) return Fail(LastErrorCodes.errInvalidPar);
            undoLevel = level;
            while (undo.Count > undoLevel) undo.RemoveAt(0);
            return true;
        }

        public bool AnnoUIUndo()
        {
            if (undo.Count == 0) return false;
            objects = Load(undo[undo.Count - 1]);
            undo.RemoveAt(undo.Count - 1);
            selected = null;
            updateRect = Rectangle.Empty;
            changed = true;
            return true;
        }

        // ---- painting ----

        public void AnnoUIOnPaint(long hDC)
        {
            DeviceContext dc = HandleTable.Get<DeviceContext>(hDC);
            if (dc == null) return;
            foreach (AnnoObject o in PageObjects())
                o.Draw(dc.Graphics);
            if (selected != null && drawFrames)
                using (Pen frame = new Pen(Color.Black) { DashStyle = DashStyle.Dot })
                    dc.Graphics.DrawRectangle(frame, Rectangle.Inflate(selected.Bounds, 3, 3));
            recalc = false;
        }

        // ---- the mouse and the keys ----

        AnnoObject HitTest(int x, int y)
        {
            AnnoObject hit = null;
            foreach (AnnoObject o in PageObjects())
                if (Rectangle.Inflate(o.Bounds, 3, 3).Contains(x, y)) hit = o;
            return hit;
        }

        public void AnnoUISetNewObject(short type)
        {
            settings.Type = type;
        }

        /// <summary>The kind of object the mouse draws next; 0 while it selects.</summary>
        public short AnnoUIGetType()
        {
            return settings.Type;
        }

        public void AnnoUISelect(long hDC)
        {
            settings.Type = 0;
        }

        public void AnnoObjDeselect(long hDC)
        {
            updateRect = selected == null ? Rectangle.Empty : Rectangle.Inflate(selected.Bounds, 8, 8);
            selected = null;
        }

        public bool AnnoUISetMetafile(string fileName)
        {
            if (!File.Exists(fileName)) return Fail(LastErrorCodes.errInvalidPar);
            try
            {
                using (new Metafile(fileName)) { }
            }
            catch (Exception)
            {
                return Fail(LastErrorCodes.errInvalidPar);
            }
            settings.FileName = fileName;
            settings.Type = (short)ObjectType.aotMeta;
            return true;
        }

        /// <summary>Keeps a copy of the image, which the caller may drop at once.</summary>
        public bool AnnoUISetImage(long dib)
        {
            Bitmap image = HandleTable.Get<Bitmap>(dib);
            if (image == null) return Fail(LastErrorCodes.errInvalidPar);
            MemoryStream stream = new MemoryStream();
            image.Save(stream, ImageFormat.Png);
            settings.Image = stream.ToArray();
            settings.Type = (short)ObjectType.aotStamp;
            return true;
        }

        public bool AnnoUISetRubberStamp(short rubberStampType)
        {
            if (!Enum.IsDefined(typeof(RubberStyle), (int)rubberStampType)) return Fail(LastErrorCodes.errInvalidPar);
            settings.RubberStamp = rubberStampType;
            settings.Type = (short)ObjectType.aotRubberStamp;
            return true;
        }

        /// <summary>
        /// Design mode: a press starts the new object, or selects (and later moves) the one under
        /// the mouse. Run mode: a press on an object raises UserDefined.
        /// </summary>
        public bool OnMouseDown(long hDC, short button, short shift, int x, int y)
        {
            if (!enableUI || button != 1) return false;
            AnnoObject hit = HitTest(x, y);
            if (userMode == (short)UserModes.mRun)
            {
                if (hit == null) return false;
                eventObject = hit;
                foreach (_DRalnoLixEvents sink in new List<_DRalnoLixEvents>(sinks.Values)) sink.UserDefined();
                return false;
            }
            AnnoObject old = selected;
            dragFrom = new Point(x, y);
            moved = false;
            if (settings.Type == 0)
            {
                selected = hit;
                bool saved = changed;
                Changed(old, hit);
                changed = saved;
                return true;
            }
            Remember();
            drawing = settings.Clone();
            drawing.Page = page;
            drawing.Layer = (short)layer;
            drawing.Points.Add(dragFrom);
            drawing.Points.Add(dragFrom);
            objects.Add(drawing);
            selected = drawing;
            return Changed(old, drawing);
        }

        public bool OnMouseDownExt(long hMenu, long hDC, short button, short shift, int x, int y)
        {
            AnnoObject hit = HitTest(x, y);
            List<MenuEntry> menu;
            DeviceContext dc = HandleTable.Get<DeviceContext>(hDC);
            if (button != 2 || hit == null || dc == null || !menus.TryGetValue(hMenu, out menu) || menu.Count == 0)
                return OnMouseDown(hDC, button, shift, x, y);
            ContextMenu popup = new ContextMenu();
            foreach (MenuEntry entry in menu)
            {
                MenuEntry chosen = entry;
                MenuItem item = new MenuItem(entry.Name, (sender, e) =>
                {
                    foreach (_DRalnoLixEvents sink in new List<_DRalnoLixEvents>(sinks.Values)) sink.CustomMenuItemClicked(hit.Type, chosen.ReturnValue);
                });
                item.Enabled = entry.Enabled;
                item.Checked = entry.Checked;
                popup.MenuItems.Add(item);
            }
            Point[] at = { new Point(x, y) };
            using (Matrix toScreen = dc.Graphics.Transform) toScreen.TransformPoints(at);
            popup.Show(dc.Window, at[0]);
            return false;
        }

        public bool OnMouseMove(long hDC, short button, short shift, int x, int y)
        {
            if (button != 1 || selected == null || userMode != (short)UserModes.mDesign) return false;
            AnnoObject before = new AnnoObject { Points = new List<Point>(selected.Points) };
            if (drawing != null)
            {
                if (drawing.Type == (short)ObjectType.aotFreeHand) drawing.Points.Add(new Point(x, y));
                else drawing.Points[1] = new Point(x, y);
            }
            else
            {
                if (!moved) Remember();
                moved = true;
                for (int i = 0; i < selected.Points.Count; i++)
                    selected.Points[i] = new Point(selected.Points[i].X + x - dragFrom.X, selected.Points[i].Y + y - dragFrom.Y);
                dragFrom = new Point(x, y);
            }
            return Changed(before, selected);
        }

        /// <summary>Ends the object being drawn; a click alone gives it a plain size.</summary>
        public bool OnMouseUp(long hDC, short button, short shift, int x, int y)
        {
            if (button != 1 || userMode != (short)UserModes.mDesign) return false;
            bool redraw = OnMouseMove(hDC, button, shift, x, y);
            if (drawing != null)
            {
                Rectangle bounds = drawing.Bounds;
                if (bounds.Width < 3 && bounds.Height < 3 && drawing.Type != (short)ObjectType.aotFreeHand)
                    drawing.Points[1] = new Point(bounds.X + 120, bounds.Y + 40);
                if (drawing.Type != (short)ObjectType.aotLine && drawing.Type != (short)ObjectType.aotFreeHand)
                {
                    bounds = drawing.Bounds;
                    drawing.Points = new List<Point> { bounds.Location, new Point(bounds.Right, bounds.Bottom) };
                }
                Changed(drawing);
                drawing = null;
                return true;
            }
            return redraw;
        }

        /// <summary>In run mode a double click on an object raises AnnoDefined.</summary>
        public bool OnMouseDblClick(long hDC, short button, short shift, int x, int y)
        {
            AnnoObject hit = HitTest(x, y);
            if (userMode != (short)UserModes.mRun || hit == null) return false;
            eventObject = hit;
            foreach (_DRalnoLixEvents sink in new List<_DRalnoLixEvents>(sinks.Values)) sink.AnnoDefined();
            return false;
        }

        bool Editable(AnnoObject o)
        {
            return o != null && userMode == (short)UserModes.mDesign
                && (o.Type == (short)ObjectType.aotText || o.Type == (short)ObjectType.aotNote);
        }

        /// <summary>Typed characters go to the selected text or note; backspace takes one off.</summary>
        public bool AnnoUIOnChar(long hDC, short keyCode)
        {
            if (!Editable(selected)) return false;
            Remember();
            if (keyCode == 8)
            {
                if (selected.Text.Length == 0) return false;
                selected.Text = selected.Text.Substring(0, selected.Text.Length - 1);
            }
            else if (keyCode == 13) selected.Text += "\n";
            else if (keyCode >= 32) selected.Text += (char)keyCode;
            else return false;
            return Changed(selected);
        }

        /// <summary>The Delete key removes the selected object.</summary>
        public bool AnnoUIOnKeyDown(long hDC, short keyCode, short shift)
        {
            if (keyCode != (short)Keys.Delete || selected == null || userMode != (short)UserModes.mDesign) return false;
            return DeleteSelected();
        }

        public bool AnnoUIOnKeyUp(long hDC, short keyCode, short shift)
        {
            return false;
        }

        bool DeleteSelected()
        {
            Remember();
            objects.Remove(selected);
            Changed(selected);
            selected = null;
            return true;
        }

        // ---- what the next object is made with, and the selected object ----

        bool Apply(Action<AnnoObject> change)
        {
            change(settings);
            if (selected == null) return true;
            Remember();
            AnnoObject before = new AnnoObject { Points = new List<Point>(selected.Points) };
            change(selected);
            return Changed(before, selected);
        }

        public bool AnnoUISetColor(int color)
        {
            if (color < 0 || color >= Palette.Length) return Fail(LastErrorCodes.errInvalidPar);
            return Apply(o => o.Color = Palette[color]);
        }

        /// <summary>The SyneVel.Color of the selected object, or of the next one; -1 for another colour.</summary>
        public int AnnoUIGetColor()
        {
            return Array.IndexOf(Palette, (selected ?? settings).Color);
        }

        public void AnnoUISetRGBColorComponents(int red, int green, int blue)
        {
            Apply(o => o.Color = red | (green << 8) | (blue << 16));
        }

        public bool AnnoUISetNoteTextColor(short red, short green, short blue)
        {
            return Apply(o => o.NoteTextColor = (red & 0xFF) | ((green & 0xFF) << 8) | ((blue & 0xFF) << 16));
        }

        public bool AnnoUISetLineWidth(int width)
        {
            if (width < 1) return Fail(LastErrorCodes.errInvalidPar);
            return Apply(o => o.LineWidth = width);
        }

        public int AnnoUIGetLineWidth()
        {
            return (selected ?? settings).LineWidth;
        }

        public bool AnnoUISetLineType(short type)
        {
            if (!Enum.IsDefined(typeof(LineType), (int)type)) return Fail(LastErrorCodes.errInvalidPar);
            return Apply(o => o.LineType = type);
        }

        public bool AnnoUISetTextAlign(int align)
        {
            return Apply(o => o.HAlign = align);
        }

        public bool AnnoUISetTextVAlign(int lVAlign)
        {
            return Apply(o => o.VAlign = lVAlign);
        }

        public void AnnoObjSetFont(int height, int width, int escapement, int orientation, int weight, bool italic, bool underline, bool strikeOut,
            short charSet, short outPrecision, short clipPrecision, short quality, short pitchAndFamily, string faceName)
        {
            Apply(o =>
            {
                o.FontHeight = height; o.FontWeight = weight; o.FontName = faceName;
                o.Italic = italic; o.Underline = underline; o.StrikeOut = strikeOut;
            });
        }

        bool RotateSelected(int quarters)
        {
            if (selected == null) return Fail(LastErrorCodes.errWrongObject);
            Remember();
            AnnoObject before = new AnnoObject { Points = new List<Point>(selected.Points) };
            selected.Rotate(quarters);
            return Changed(before, selected);
        }

        public bool AnnoUIRotateObj90()
        {
            return RotateSelected(1);
        }

        public bool AnnoUIRotateObj180()
        {
            return RotateSelected(2);
        }

        public bool AnnoUIRotateObj270()
        {
            return RotateSelected(3);
        }

        // ---- the image turned or flipped under the objects of the page ----

        /// <summary>Moves the page's objects, and each undo step's, as the image moves; the extent is the image's before.</summary>
        void FollowImage(Func<Point, Point> move, int quarters)
        {
            for (int step = -1; step < undo.Count; step++)
            {
                List<AnnoObject> list = step < 0 ? objects : Load(undo[step]);
                foreach (AnnoObject o in list.FindAll(o => o.Page == page))
                {
                    for (int i = 0; i < o.Points.Count; i++) o.Points[i] = move(o.Points[i]);
                    o.Rotation = (o.Rotation + 90 * quarters) % 360;
                }
                if (step >= 0) undo[step] = Save(list);
            }
            changed = true;
        }

        public void AnnoUIRotate90()
        {
            FollowImage(p => new Point(extent.Height - p.Y, p.X), 1);
        }

        public void AnnoUIRotate180()
        {
            FollowImage(p => new Point(extent.Width - p.X, extent.Height - p.Y), 2);
        }

        public void AnnoUIRotate270()
        {
            FollowImage(p => new Point(p.Y, extent.Width - p.X), 3);
        }

        public void AnnoUIFlipHorizontal()
        {
            FollowImage(p => new Point(extent.Width - p.X, p.Y), 0);
        }

        public void AnnoUIFlipVertical()
        {
            FollowImage(p => new Point(p.X, extent.Height - p.Y), 0);
        }

        // ---- the event object ----

        public short GetEventObjType()
        {
            return eventObject == null ? (short)-1 : eventObject.Type;
        }

        public void GetEventObjArea(ref int x, ref int y, ref int width, ref int height)
        {
            Rectangle bounds = eventObject == null ? Rectangle.Empty : eventObject.Bounds;
            x = bounds.X; y = bounds.Y; width = bounds.Width; height = bounds.Height;
        }

        /// <summary>No object here carries a hyperlink.</summary>
        public short GetEventObjHyperlinkType()
        {
            return (short)HyperlinkType.A_HYPERLINK_NONE;
        }

        // ---- clipboard ----

        public bool AnnoCopyToClipboard()
        {
            if (selected == null) return Fail(LastErrorCodes.errWrongObject);
            clipboard = Save(new[] { selected });
            return true;
        }

        public bool AnnoCutToClipboard()
        {
            return AnnoCopyToClipboard() && DeleteSelected();
        }

        /// <summary>Adds the copied object to this page and layer, a little below and right.</summary>
        public bool AnnoPasteFromClipboard()
        {
            if (clipboard == null) return Fail(LastErrorCodes.errWrongObject);
            Remember();
            AnnoObject pasted = Load(clipboard)[0];
            pasted.Page = page;
            pasted.Layer = (short)layer;
            for (int i = 0; i < pasted.Points.Count; i++) pasted.Points[i] = new Point(pasted.Points[i].X + 10, pasted.Points[i].Y + 10);
            objects.Add(pasted);
            selected = pasted;
            return Changed(pasted);
        }

        // ---- layers ----

        public void SelectLayer(int layer)
        {
            this.layer = layer;
        }

        public int GetCurrentLayer()
        {
            return layer;
        }

        /// <summary>Only the given layer is shown, or every layer when numOfLayers is 0.</summary>
        public bool SetLayers(ref short layers, short numOfLayers)
        {
            if (numOfLayers < 0) return Fail(LastErrorCodes.errInvalidPar);
            viewable = numOfLayers == 0 ? new short[0] : new[] { layers };
            selected = null;
            return true;
        }

        /// <summary>The number of viewable layers (0 for all of them) and the first one.</summary>
        public short GetLayers(ref short layers, short maxLayer)
        {
            if (viewable.Length > 0 && maxLayer > 0) layers = viewable[0];
            return (short)viewable.Length;
        }

        // ---- burning in ----

        /// <summary>A new image with the page's viewable objects drawn in; they leave the layer.</summary>
        public long AnnoBurnin(long hDib)
        {
            Bitmap image = HandleTable.Get<Bitmap>(hDib);
            if (image == null) { Fail(LastErrorCodes.errInvalidPar); return 0; }
            Bitmap burnt = new Bitmap(image.Width, image.Height, PixelFormat.Format24bppRgb);
            burnt.SetResolution(image.HorizontalResolution, image.VerticalResolution);
            using (Graphics g = Graphics.FromImage(burnt))
            {
                g.DrawImage(image, 0, 0, image.Width, image.Height);
                foreach (AnnoObject o in PageObjects()) o.Draw(g);
            }
            Remember();
            objects.RemoveAll(Viewable);
            selected = null;
            changed = true;
            return HandleTable.Add(burnt);
        }

        // ---- custom pop-up menus ----

        class MenuEntry
        {
            public string Name;
            public bool Enabled, Checked;
            public int ReturnValue;
        }

        readonly Dictionary<long, List<MenuEntry>> menus = new Dictionary<long, List<MenuEntry>>();
        long nextMenu;

        public long AnnoCreateCustomMenu()
        {
            menus[++nextMenu] = new List<MenuEntry>();
            return nextMenu;
        }

        public void AnnoDeleteCustomMenu(long menu)
        {
            menus.Remove(menu);
        }

        public int AnnoGetMenuItemsCount(long menu)
        {
            return menus.ContainsKey(menu) ? menus[menu].Count : -1;
        }

        public bool AnnoAddCustomMenuItem(long menu, string menuItemName, bool enabled, bool isChecked, int retValue)
        {
            if (!menus.ContainsKey(menu) || string.IsNullOrEmpty(menuItemName)) return Fail(LastErrorCodes.errAddMenuItem);
            menus[menu].Add(new MenuEntry { Name = menuItemName, Enabled = enabled, Checked = isChecked, ReturnValue = retValue });
            return true;
        }

        MenuEntry Entry(long menu, int menuItem)
        {
            List<MenuEntry> entries;
            if (!menus.TryGetValue(menu, out entries)) { Fail(LastErrorCodes.errEmptyMenu); return null; }
            if (menuItem < 0 || menuItem >= entries.Count) { Fail(LastErrorCodes.errInvalidPar); return null; }
            return entries[menuItem];
        }

        public string AnnoGetMenuItemName(long menu, int menuItem)
        {
            MenuEntry entry = Entry(menu, menuItem);
            return entry == null ? "" : entry.Name;
        }

        public int AnnoGetMenuItemReturnValue(long menu, int menuItem)
        {
            MenuEntry entry = Entry(menu, menuItem);
            return entry == null ? 0 : entry.ReturnValue;
        }

        public bool AnnoIsMenuItemChecked(long menu, int menuItem)
        {
            MenuEntry entry = Entry(menu, menuItem);
            return entry != null && entry.Checked;
        }

        public bool AnnoIsMenuItemEnabled(long menu, int menuItem)
        {
            MenuEntry entry = Entry(menu, menuItem);
            return entry != null && entry.Enabled;
        }

        public bool AnnoCheckMenuItem(long menu, int menuItem, bool check)
        {
            MenuEntry entry = Entry(menu, menuItem);
            if (entry == null) return false;
            entry.Checked = check;
            return true;
        }

        public bool AnnoEnableMenuItem(long menu, int menuItem, bool enable)
        {
            MenuEntry entry = Entry(menu, menuItem);
            if (entry == null) return false;
            entry.Enabled = enable;
            return true;
        }

        public bool AnnoSetMenuItemReturnValue(long menu, int menuItem, int retValue)
        {
            MenuEntry entry = Entry(menu, menuItem);
            if (entry == null) return false;
            entry.ReturnValue = retValue;
            return true;
        }

        public bool AnnoSetMenuItemName(long menu, int menuItem, string menuItemName)
        {
            MenuEntry entry = Entry(menu, menuItem);
            if (entry == null || string.IsNullOrEmpty(menuItemName)) return Fail(LastErrorCodes.errInvalidPar);
            entry.Name = menuItemName;
            return true;
        }

        // ---- saving and loading: .ann files and a private TIFF tag ----

        public bool AnnoSaveToFile(string fileName)
        {
            try
            {
                File.WriteAllBytes(fileName, Save(objects));
            }
            catch (IOException)
            {
                return Fail(LastErrorCodes.errInvalidPar);
            }
            changed = false;
            return true;
        }

        public bool AnnoObjSaveSelected(string fileName)
        {
            if (selected == null) return Fail(LastErrorCodes.errWrongObject);
            File.WriteAllBytes(fileName, Save(new[] { selected }));
            return true;
        }

        /// <summary>The objects in the file take the place of the ones there, as an undoable change.</summary>
        public bool AnnoLoadFromFile(string fileName)
        {
            List<AnnoObject> loaded;
            try
            {
                loaded = Load(File.ReadAllBytes(fileName));
            }
            catch (Exception)
            {
                return Fail(LastErrorCodes.errInvalidPar);
            }
            Remember();
            objects = loaded;
            selected = null;
            updateRect = Rectangle.Empty;
            changed = false;
            return true;
        }

        public void DeleteObjectsFromPage(short page)
        {
            Remember();
            objects.RemoveAll(o => o.Page == page);
            selected = null;
            changed = true;
        }

        static int Tag(short tagID)
        {
            return tagID == 0 ? DefaultTag : tagID;
        }

        public bool AnnoLoadFromTiff(string fileName, short tagID)
        {
            byte[] data;
            if (!BITiffCtrl.ReadTag(fileName, Tag(tagID), out data))
            {
                objects = new List<AnnoObject>();
                return Fail(LastErrorCodes.errInvalidPar);
            }
            objects = Load(data);
            selected = null;
            changed = false;
            return true;
        }

        public bool AnnoSaveToTiff(string fileName, short tagID)
        {
            if (!BITiffCtrl.WriteTag(fileName, Tag(tagID), Save(objects))) return Fail(LastErrorCodes.errInvalidPar);
            changed = false;
            return true;
        }

        /// <summary>Saves the objects of annoPage as those of tiffPage, alone or added to the ones saved.</summary>
        public bool AnnoSaveToTiffExt(string fileName, short tagID, short savingType, int annoPage, int tiffPage)
        {
            byte[] data;
            List<AnnoObject> saved = savingType == (short)SaveAnnoToTiffModes.SAVE_ANNO_APPEND && BITiffCtrl.ReadTag(fileName, Tag(tagID), out data)
                ? Load(data) : new List<AnnoObject>();
            foreach (AnnoObject o in objects.FindAll(o => o.Page == annoPage))
            {
                AnnoObject copy = o.Clone();
                copy.Page = (short)tiffPage;
                saved.Add(copy);
            }
            if (!BITiffCtrl.WriteTag(fileName, Tag(tagID), Save(saved))) return Fail(LastErrorCodes.errInvalidPar);
            changed = false;
            return true;
        }
    }
}
