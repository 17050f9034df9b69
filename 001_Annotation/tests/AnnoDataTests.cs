/*
 * Drives AnnoData's public calls the way a view would: one new layer per test, fed mouse presses,
 * moves and releases with a zero device context, after which the selected object's properties are
 * read back and compared. Draw, Properties and Count carry most of the tests. Draw makes one
 * object, and the tests read that object straight away, so they rely on the new object being the
 * selected one. Count walks the selection cycle. Files go to one temporary folder that all tests
 * share, and fixed names are overwritten on each run.
 */
using System;
using System.Drawing;
using System.IO;
using System.Runtime.InteropServices;
using Annotation;
using Xunit;

namespace Annotation001.Tests
{
    /// <summary>AnnoData's public calls on the RalnoLix.dll stand-in.</summary>
    public class AnnoDataTests : IDisposable
    {
        /// <summary>
        /// xUnit constructs the class anew for each test, so every test starts with an empty layer,
        /// and Dispose releases that layer afterwards.
        /// </summary>
        readonly AnnoData anno = AnnoData.Create();
        readonly string dir = Path.Combine(Path.GetTempPath(), "annotation001");

        public AnnoDataTests()
        {
            // Does nothing if the folder already exists, so tests and repeated runs can share it.
            Directory.CreateDirectory(dir);
        }

        public void Dispose()
        {
            anno.Dispose();
        }

        static BiDisp.POINT At(int x, int y)
        {
            return new BiDisp.POINT { x = x, y = y };
        }

        /// <summary>
        /// Sets the new-object type, then presses, drags and releases from (x, y) to (x2, y2). The
        /// drag may run in any direction: the first test drags from (60, 40) to (10, 10) and gets a
        /// rectangle at (10, 10), 50 by 30. Setting the type back to 0 afterwards makes the next
        /// press act on existing objects, which the moving test relies on.
        /// </summary>
        static void Draw(AnnoData layer, AnnoData.EnumAnnoType type, int x, int y, int x2, int y2)
        {
            layer.SetNewObject(type);
            layer.OnLButtonDown(IntPtr.Zero, At(x, y));
            layer.OnMouseMove(IntPtr.Zero, At(x2, y2));
            layer.OnLButtonUp(IntPtr.Zero, At(x2, y2));
            layer.SetNewObject(0);
        }

        static AnnoData.Anno_Prop Properties(AnnoData layer)
        {
            AnnoData.Anno_Prop properties = new AnnoData.Anno_Prop();
            // The read is asserted here, so a failed GetProperties fails the calling test at once
            // instead of returning zeroed fields.
            Assert.True(layer.GetProperties(ref properties));
            return properties;
        }

        /// <summary>The objects shown, found by selecting one after another until the first comes round again.</summary>
        static int Count(AnnoData layer)
        {
            // Deselecting first makes the walk start from the start of the cycle. If SelectNext
            // fails straight away, no object is shown and the count is 0.
            layer.Deselect(IntPtr.Zero);
            if (!layer.SelectNext()) return 0;
            AnnoData.Anno_Prop first = Properties(layer);
            int count = 1;
            // The loop ends when SelectNext fails, when the first object comes round again, or
            // after 100 objects, in case the first never reappears.
            for (; layer.SelectNext() && count < 100; count++)
            {
                AnnoData.Anno_Prop next = Properties(layer);
                // Objects are matched by position and type only, since the properties hold no
                // other identity.
                if (next.lPosX == first.lPosX && next.lPosY == first.lPosY && next.lObjType == first.lObjType) break;
            }
            return count;
        }

        [Fact]
        public void RectangleDrawnWithTheMouseIsSavedAndLoadedWithItsColour()
        {
            // The colour is set before drawing, so the new rectangle takes A_BLUE, which reads
            // back with bBlue at 255.
            anno.SetColor(AnnoData.EnumColor.A_BLUE);
            Draw(anno, AnnoData.EnumAnnoType.A_RECT, 60, 40, 10, 10);
            AnnoData.Anno_Prop drawn = Properties(anno);
            Assert.Equal(new[] { (int)AnnoData.EnumAnnoType.A_RECT, 10, 10, 50, 30, (int)AnnoData.EnumColor.A_BLUE, 255 },
                new[] { drawn.lObjType, drawn.lPosX, drawn.lPosY, drawn.lWidth, drawn.lHeight, drawn.lColor, (int)drawn.bBlue });
            // Drawing marks the layer for saving, a successful save clears the mark, and a freshly
            // loaded layer starts unmarked.
            Assert.True(anno.IsMarkedForSave());
            string file = Path.Combine(dir, "rectangle.ann");
            Assert.True(anno.SaveIntoFile(file));
            Assert.False(anno.IsMarkedForSave());
            using (AnnoData loaded = AnnoData.LoadFromFile(file))
            {
                Assert.True(loaded.SelectNext());
                AnnoData.Anno_Prop again = Properties(loaded);
                Assert.Equal(drawn.lPosX, again.lPosX);
                Assert.Equal(drawn.lHeight, again.lHeight);
                Assert.Equal(AnnoData.EnumColor.A_BLUE, (AnnoData.EnumColor)loaded.GetColor());
                Assert.False(loaded.IsMarkedForSave());
                loaded.Dispose();
            }
        }

        [Fact]
        public void MovingDeletingAndUndoGoBackStepByStepWithinTheUndoLevel()
        {
            // The rectangle spans (10, 10) to (60, 40). Pressing at (20, 20) inside it and
            // dragging to (50, 30) moves it by 30, so lPosX goes from 10 to 40.
            Draw(anno, AnnoData.EnumAnnoType.A_RECT, 10, 10, 60, 40);
            anno.OnLButtonDown(IntPtr.Zero, At(20, 20));
            anno.OnMouseMove(IntPtr.Zero, At(50, 30));
            anno.OnLButtonUp(IntPtr.Zero, At(50, 30));
            Assert.Equal(40, Properties(anno).lPosX);
            // This key with Shift moves the selected object right by 10, from 40 to 50. The next
            // key deletes it, which leaves Count at 0.
            Assert.True(anno.OnKeyDown(IntPtr.Zero, 0x27, true));
            Assert.Equal(50, Properties(anno).lPosX);
            Assert.True(anno.OnKeyDown(IntPtr.Zero, 0x2E, false));
            Assert.Equal(0, Count(anno));
            // Four undo steps: the draw, the drag, the key move and the delete. Each Undo takes
            // back one step, newest first.
            Assert.Equal(4, anno.GetUndoSize());
            Assert.True(anno.Undo());
            Assert.True(anno.SelectNext());
            Assert.Equal(50, Properties(anno).lPosX);
            // Two undos take back the key move and then the drag, returning lPosX to 10. The
            // fourth undo removes the drawn rectangle, after which Undo has nothing left and
            // returns false.
            Assert.True(anno.Undo());
            Assert.True(anno.Undo());
            anno.SelectNext();
            Assert.Equal(10, Properties(anno).lPosX);
            Assert.True(anno.Undo());
            Assert.Equal(0, Count(anno));
            Assert.False(anno.Undo());
            Draw(anno, AnnoData.EnumAnnoType.A_LINE, 10, 10, 60, 40);
            Draw(anno, AnnoData.EnumAnnoType.A_LINE, 70, 10, 90, 40);
            // Two lines are drawn, then the undo level drops to 1. Only one step is kept, so Undo
            // removes the second line alone and one object remains.
            Assert.True(anno.SetUndoLevel(1));
            Assert.Equal(1, anno.GetUndoSize());
            anno.Undo();
            Assert.Equal(1, Count(anno));
        }

        [Fact]
        public void ObjectsKeepTheirLayerAndOnlyTheViewableLayersShow()
        {
            // Objects take the layer current when they are drawn, so this rectangle reports
            // lOnLayer 2.
            anno.SelectLayer(2);
            Draw(anno, AnnoData.EnumAnnoType.A_RECT, 10, 10, 60, 40);
            Assert.Equal(2, anno.GetCurrentLayer());
            Assert.Equal(2, Properties(anno).lOnLayer);
            ushort[] viewable = { 1 };
            // With only layer 1 viewable, the layer-2 rectangle is hidden from selection, so Count
            // gives 0.
            Assert.True(anno.SetLayers(ref viewable));
            Assert.Equal(0, Count(anno));
            ushort[] layers = new ushort[4];
            // GetLayers fills the buffer passed in and returns how many entries it wrote: here 1,
            // with layers[0] equal to 1.
            Assert.Equal(1, anno.GetLayers(ref layers));
            Assert.Equal(1, layers[0]);
            viewable = new ushort[] { 1, 2 };
            anno.SetLayers(ref viewable);
            Assert.Equal(1, Count(anno));
        }

        [Fact]
        public void CustomMenuItemsKeepTheirNamesValuesAndStates()
        {
            IntPtr menu = AnnoData.CreateCustomMenu();
            // The two flags after the name are enabled and then checked. Item 1, added with false
            // and true, reads back as checked and disabled.
            Assert.True(AnnoData.AddCustomMenuItem(menu, "Larger font", true, false, 101));
            Assert.True(AnnoData.AddCustomMenuItem(menu, "Smaller font", false, true, 102));
            // Items are indexed from 0 in the order they were added.
            Assert.Equal(2u, AnnoData.GetMenuItemsCount(menu));
            Assert.Equal("Smaller font", AnnoData.GetMenuItemName(menu, 1));
            Assert.True(AnnoData.SetMenuItemName(menu, 0, "Much larger font"));
            Assert.Equal("Much larger font", AnnoData.GetMenuItemName(menu, 0));
            Assert.Equal(102u, AnnoData.GetMenuItemReturnValue(menu, 1));
            Assert.True(AnnoData.SetMenuItemReturnValue(menu, 1, 7));
            Assert.Equal(7u, AnnoData.GetMenuItemReturnValue(menu, 1));
            Assert.True(AnnoData.IsMenuItemChecked(menu, 1));
            Assert.True(AnnoData.CheckMenuItem(menu, 1, false));
            Assert.False(AnnoData.IsMenuItemChecked(menu, 1));
            Assert.False(AnnoData.IsMenuItemEnabled(menu, 1));
            Assert.True(AnnoData.EnableMenuItem(menu, 1, true));
            Assert.True(AnnoData.IsMenuItemEnabled(menu, 1));
            // an item past the end is refused; the reading calls give their defaults
            Assert.False(AnnoData.CheckMenuItem(menu, 2, true));
            // A refused call leaves a non-zero value for GetLastError.
            Assert.NotEqual(0u, AnnoData.GetLastError());
            Assert.Equal(0u, AnnoData.GetMenuItemReturnValue(menu, 2));
            Assert.True(AnnoData.IsMenuItemEnabled(menu, 2));
            AnnoData.DeleteCustomMenu(menu);
        }

        [Fact]
        public void TiffKeepsTheAnnotationsOfEachPage()
        {
            // The sample TIFF is copied into the temporary folder, overwriting any earlier copy,
            // so saving never changes the sample.
            string tiff = Path.Combine(dir, "kept.tif");
            File.Copy(Path.Combine(Path.GetDirectoryName(typeof(AnnoDataTests).Assembly.Location), "data", "two-pages.tif"), tiff, true);
            // Page indices start at 0, so this circle goes on the TIFF's second page.
            anno.SelectPage(1);
            Draw(anno, AnnoData.EnumAnnoType.A_CIRCLE, 10, 10, 30, 30);
            Assert.True(anno.SaveIntoTiff(tiff, 0));
            using (AnnoData page0 = AnnoData.Create())
            {
                Draw(page0, AnnoData.EnumAnnoType.A_LINE, 5, 5, 20, 20);
                page0.SelectPage(1);
                Draw(page0, AnnoData.EnumAnnoType.A_LINE, 5, 5, 20, 20);
                // A second layer puts a line on page 0 and another on page 1, then appends to the
                // file. After loading, page 0 holds one line and page 1 still holds only the
                // circle.
                Assert.True(page0.SaveIntoTiffExt(tiff, 0, AnnoData.EnumAnnoSaveModes.SAVE_ANNO_APPEND, 0, 0));
            }
            using (AnnoData loaded = AnnoData.LoadFromTiff(tiff, 0))
            {
                Assert.Equal(1, Count(loaded));
                Assert.Equal((int)AnnoData.EnumAnnoType.A_LINE, loaded.GetSelectedAnnoType());
                loaded.SelectPage(1);
                Assert.Equal(1, Count(loaded));
                Assert.Equal((int)AnnoData.EnumAnnoType.A_CIRCLE, loaded.GetSelectedAnnoType());
            }
            // Saving annotations into the TIFF leaves its number of images at 2.
            Assert.Equal(2, BiTiff.GetNumberOfImagesInTiffFile(tiff));
        }

        [Fact]
        public void SelectedObjectAloneIsSavedAndBadBytesLoadNothing()
        {
            Draw(anno, AnnoData.EnumAnnoType.A_RECT, 10, 10, 60, 40);
            // The note, drawn last, is the selected object, so SaveSelected writes it alone and
            // the loaded file has one object of type A_NOTE.
            Draw(anno, AnnoData.EnumAnnoType.A_NOTE, 100, 10, 160, 40);
            string file = Path.Combine(dir, "selected.ann");
            Assert.True(anno.SaveSelected(file));
            using (AnnoData loaded = AnnoData.LoadFromFile(file))
            {
                Assert.Equal(1, Count(loaded));
                Assert.Equal((int)AnnoData.EnumAnnoType.A_NOTE, loaded.GetSelectedAnnoType());
            }
            anno.Deselect(IntPtr.Zero);
            // With nothing selected, SaveSelected refuses and returns false.
            Assert.False(anno.SaveSelected(file));
            File.WriteAllText(file, "RLXA but not saved by the annotation");
            // A file the layer did not save loads as null; no exception is thrown.
            Assert.Null(AnnoData.LoadFromFile(file));
        }

        [Fact]
        public void TypedTextAndTheSettingsGoToTheSelectedObject()
        {
            Draw(anno, AnnoData.EnumAnnoType.A_TEXT, 10, 10, 110, 40);
            // The three characters go into the selected text object, and character 8 then removes
            // the last one, leaving "Hi".
            foreach (char c in "Hi!") anno.OnChar(IntPtr.Zero, c);
            anno.OnChar(IntPtr.Zero, 8);
            Assert.True(anno.SetLineWidth(3));
            // A width of 0 is refused, so the width stays 3.
            Assert.False(anno.SetLineWidth(0));
            Assert.True(anno.SetLineType(AnnoData.EnumLineType.A_DB_ARROW));
            Assert.True(anno.SetTextHAlign(AnnoData.TA_CENTER));
            Assert.True(anno.SetTextVAlign(AnnoData.TA_BOTTOM));
            Assert.True(anno.SetOpaque(false));
            // The note text colour reads back as one int with red in the low byte: (1, 2, 3) gives
            // 0x030201.
            Assert.True(anno.SetNoteTextColor(Color.FromArgb(1, 2, 3)));
            // After a Color is set, lColor reads -1 while bRed, bGreen and bBlue hold 10, 20 and
            // 30.
            Assert.True(anno.SetColor(Color.FromArgb(10, 20, 30)));
            anno.SetFont(new AnnoData.LOGFONT { lfHeight = -24, lfWeight = 700, lfItalic = true, lfFaceName = "Serif" });
            AnnoData.Anno_Prop p = Properties(anno);
            Assert.Equal("Hi", Marshal.PtrToStringUni(p.pszText));
            Assert.Equal(new[] { 3, (int)AnnoData.EnumLineType.A_DB_ARROW, AnnoData.TA_CENTER, AnnoData.TA_BOTTOM, 0, 0x030201, -1, 10, 20, 30 },
                new[] { p.lLine_Width, p.lLine_Type, p.lHAlign, p.lVAlign, p.bOpaque ? 1 : 0, (int)p.lNoteTextColor, p.lColor, p.bRed, p.bGreen, p.bBlue });
            Assert.Equal("Serif", p.sLogFont.lfFaceName);
            Assert.True(p.sLogFont.lfItalic);
            Assert.Equal(700, p.sLogFont.lfWeight);
            Assert.Equal(3, anno.GetLineWidth());
            Assert.Equal(AnnoData.TA_CENTER, anno.GetTextHAlign());
        }

        [Fact]
        public void DateTimeObjectKeepsItsDateAndStyles()
        {
            // A rectangle has no date, so GetDateTime returns null instead of a value.
            Draw(anno, AnnoData.EnumAnnoType.A_RECT, 10, 10, 60, 40);
            Assert.Null(anno.GetDateTime());
            // A new date-and-time object starts at the current date, so only the year is compared.
            Draw(anno, AnnoData.EnumAnnoType.A_DATETIME, 10, 50, 160, 80);
            Assert.Equal(DateTime.Now.Year, anno.GetDateTime().Value.Year);
            DateTime day = new DateTime(2024, 2, 29, 13, 45, 10, 5);
            anno.SetDateTime(day);
            anno.SetDateTimeStyle(AnnoData.EnumDateStyle.YYYY_MM_DD);
            anno.SetDateTime_TimeStyle(AnnoData.EnumTimeStyle.HH_MM_SS_24);
            anno.SetDateTimeFormat(AnnoData.EnumDateFormat.ONLY_DATE);
            // DateTime equality compares whole ticks, so the milliseconds must come back too.
            Assert.Equal(day, anno.GetDateTime());
            Assert.Equal((int)AnnoData.EnumDateStyle.YYYY_MM_DD, anno.GetDateTimeDateStyle());
            Assert.Equal((int)AnnoData.EnumTimeStyle.HH_MM_SS_24, anno.GetDateTimeTimeStyle());
            Assert.Equal((int)AnnoData.EnumDateFormat.ONLY_DATE, anno.GetDateTimeFormat());
        }

        [Fact]
        public void ImageTurnsCarryThePageObjectsAndObjectTurnsKeepTheCentre()
        {
            // The extent is 200 by 100. Rotate90 maps (x, y) to (100 - y - h, x) and swaps the
            // sides. The rectangle at (10, 20), 50 by 30, so becomes (50, 10), 30 by 50, and the
            // extent becomes 100 by 200.
            anno.SetExtent(200, 100);
            Draw(anno, AnnoData.EnumAnnoType.A_RECT, 10, 20, 60, 50);
            anno.Rotate90();
            AnnoData.Anno_Prop p = Properties(anno);
            Assert.Equal(new[] { 50, 10, 30, 50 }, new[] { p.lPosX, p.lPosY, p.lWidth, p.lHeight });
            // On the 100 by 200 extent, the vertical flip gives y = 200 - 10 - 50 = 140, and the
            // horizontal flip gives x = 100 - 50 - 30 = 20.
            anno.FlipVertical();
            anno.FlipHorizontal();
            p = Properties(anno);
            Assert.Equal(new[] { 20, 140 }, new[] { p.lPosX, p.lPosY });
            // Turning 270 and then 180 makes 450 degrees, which is one more 90-degree turn: y =
            // 200 - 140 - 50 = 10 becomes x, and x = 20 becomes y, giving back (10, 20).
            anno.Rotate270();
            anno.Rotate180();
            p = Properties(anno);
            Assert.Equal(new[] { 10, 20 }, new[] { p.lPosX, p.lPosY });
            // RotateObj90 turns the object about its centre (35, 35): with its sides swapped to 30
            // by 50, it moves to (35 - 15, 35 - 25) = (20, 10).
            Assert.True(anno.RotateObj90());
            p = Properties(anno);
            Assert.Equal(new[] { 20, 10, 30, 50 }, new[] { p.lPosX, p.lPosY, p.lWidth, p.lHeight });
            anno.Deselect(IntPtr.Zero);
            // With nothing selected, the object turns refuse and return false.
            Assert.False(anno.RotateObj180());
        }

        [Fact]
        public void CutCopyAndPasteGoThroughTheClipboard()
        {
            Draw(anno, AnnoData.EnumAnnoType.A_HIGHLIGHT, 10, 10, 60, 40);
            Assert.True(anno.CopyToClipboard());
            Assert.True(anno.PasteFromClipboard());
            // The pasted copy lands 10 to the right of the original, at 20 instead of 10, and
            // becomes the selection.
            Assert.Equal(20, Properties(anno).lPosX);
            Assert.Equal(2, Count(anno));
            anno.Deselect(IntPtr.Zero);
            anno.SelectNext();
            // Cutting the selected object removes it from this layer, which leaves one object.
            Assert.True(anno.CutToClipboard());
            Assert.Equal(1, Count(anno));
            using (AnnoData other = AnnoData.Create())
            {
                other.SelectPage(3);
                // The paste goes to the page selected in the receiving layer, so the highlight
                // reports lOnPage 3.
                Assert.True(other.PasteFromClipboard());
                Assert.Equal(3, Properties(other).lOnPage);
                Assert.Equal((int)AnnoData.EnumAnnoType.A_HIGHLIGHT, other.GetSelectedAnnoType());
            }
            anno.Deselect(IntPtr.Zero);
            Assert.False(anno.CopyToClipboard());
        }

        [Fact]
        public void RunModeClicksReachTheMessageFunctions()
        {
            Draw(anno, AnnoData.EnumAnnoType.A_CHECKBOX, 10, 10, 60, 40);
            int clicked = 0, doubleClicked = 0;
            // Both callbacks read the first int of the message, which the asserts show to be the
            // type of the object clicked.
            AnnoData.UserMsgFn user = (message, param) => clicked = Marshal.ReadInt32(message);
            AnnoData.AnnoMsgFn annotation = message => doubleClicked = Marshal.ReadInt32(message);
            anno.SetUserMsgFunc(user);
            anno.SetAnnoMsgFunc(annotation);
            // A mode value outside the enum is refused.
            Assert.False(anno.SetUserMode((AnnoData.EnumUserMode)3));
            Assert.True(anno.SetUserMode(AnnoData.EnumUserMode.A_MODE_RUN));
            // A click at (100, 100) misses the checkbox, so no message is sent and clicked stays
            // 0.
            anno.OnLButtonDown(IntPtr.Zero, At(100, 100));
            Assert.Equal(0, clicked);
            anno.OnLButtonDown(IntPtr.Zero, At(20, 20));
            anno.OnLButtonDblClk(IntPtr.Zero, At(20, 20));
            Assert.Equal((int)AnnoData.EnumAnnoType.A_CHECKBOX, clicked);
            Assert.Equal((int)AnnoData.EnumAnnoType.A_CHECKBOX, doubleClicked);
            // Clicks in run mode neither add nor remove objects, so the count stays 1.
            Assert.Equal(0, Count(anno) - 1);
            // Keeps both delegates reachable up to this point, so the garbage collector cannot
            // free them while the layer may still call them.
            GC.KeepAlive(user);
            GC.KeepAlive(annotation);
        }

        [Fact]
        public void NewObjectsTakeTheShapeStampAndMetafileSet()
        {
            Assert.True(anno.SetShapeType(AnnoData.EnumShapeType.T_SHAPE_STAR5));
            // A stamp of 0 is refused, as is a metafile that does not exist. The one-byte file
            // written next is accepted.
            Assert.False(anno.SetRubberStamp(0));
            Assert.True(anno.SetRubberStamp(AnnoData.EnumRubberStamp.A_RUBBER_STAMP_PAID));
            Assert.False(anno.SetMetafile(Path.Combine(dir, "missing.emf")));
            string metafile = Path.Combine(dir, "shape.emf");
            File.WriteAllBytes(metafile, new byte[] { 1 });
            Assert.True(anno.SetMetafile(metafile));
            Draw(anno, AnnoData.EnumAnnoType.A_META, 10, 10, 60, 40);
            AnnoData.Anno_Prop p = Properties(anno);
            // The metafile path is returned as an ANSI string pointer. The stamp chosen earlier is
            // carried on the new object as well.
            Assert.Equal(metafile, Marshal.PtrToStringAnsi(p.lpFileName));
            Assert.Equal((byte)AnnoData.EnumRubberStamp.A_RUBBER_STAMP_PAID, p.bRubberStampType);
            Assert.Equal((int)AnnoData.EnumShapeType.T_SHAPE_STAR5, anno.GetShapeType());
            anno.SelectPage(1);
            Draw(anno, AnnoData.EnumAnnoType.A_SHAPE, 10, 10, 60, 40);
            // Deleting page 0's objects while page 1 is selected leaves page 1's shape, and
            // selecting page 0 again shows nothing.
            anno.DeleteObjectsFromPage(0);
            Assert.Equal(1, Count(anno));
            anno.SelectPage(0);
            Assert.Equal(0, Count(anno));
        }

        [Fact]
        public void BurnInGivesANewDibOfTheSameSizeAndResolution()
        {
            IntPtr hDib = BiDIB.LoadDIBFromFile(Path.Combine(Path.GetDirectoryName(typeof(AnnoDataTests).Assembly.Location), "data", "picture.bmp"));
            // Sets the DIB to 300 by 150 DPI, so the result's resolution can be checked against
            // these values.
            BiDIB.SetDIBDPI(hDib, 300, 150);
            Draw(anno, AnnoData.EnumAnnoType.A_RECT, 10, 10, 60, 40);
            IntPtr burnt = anno.BurnIn(hDib);
            // BurnIn returns a new DIB and leaves the source in place, so both handles are freed
            // at the end.
            Assert.NotEqual(hDib, burnt);
            BiDIB.BITMAPINFOHEADER source = BiDIB.GetBitmapInfoHeader(hDib), result = BiDIB.GetBitmapInfoHeader(burnt);
            // Pixels per metre are divided by 39.37, the number of inches in a metre, to get DPI:
            // 300 DPI is stored as about 11811.
            Assert.Equal(new[] { source.biWidth, source.biHeight, 300, 150 },
                new[] { result.biWidth, result.biHeight, (int)Math.Round(result.biXPelsPerMeter / 39.37), (int)Math.Round(result.biYPelsPerMeter / 39.37) });
            // Burning in leaves the objects in the layer.
            Assert.Equal(1, Count(anno));
            Win32.GlobalFree(hDib);
            Win32.GlobalFree(burnt);
        }
    }
}
