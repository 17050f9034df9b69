/*
 * Opens sample files through AnnoDoc into a shown MainWindow, then drives the resulting AnnoView
 * the way Windows Forms would. Control's protected On handlers are called through reflection, so
 * the view's own overrides run. The tests check page counts, image widths, window titles and the
 * annotation layer. Files that get written are first copied into a temporary folder. Message boxes
 * from failed opens are closed by a timer, which keeps their caption and text.
 */
using System;
using System.IO;
using System.Reflection;
using System.Windows.Forms;
using Annotation;
using Xunit;

namespace Annotation001.Tests
{
    /// <summary>AnnoDoc opening documents into the program's own MainWindow and AnnoView.</summary>
    public class AnnoDocTests : IDisposable
    {
        /// <summary>
        /// A new window is shown for each test; Dispose closes it together with its MDI children
        /// and releases it.
        /// </summary>
        readonly MainWindow mainWin = new MainWindow();
        readonly string dataDir = Path.Combine(Path.GetDirectoryName(typeof(AnnoDocTests).Assembly.Location), "data");
        readonly string dir = Path.Combine(Path.GetTempPath(), "annotation001-doc");

        public AnnoDocTests()
        {
            Directory.CreateDirectory(dir);
            mainWin.Show();
        }

        public void Dispose()
        {
            mainWin.Close();
            mainWin.Dispose();
        }

        AnnoDoc Open(string fileName)
        {
            AnnoDoc doc = new AnnoDoc(mainWin);
            doc.OpenDocument(fileName);
            return doc;
        }

        string Copy(string fileName)
        {
            string copy = Path.Combine(dir, fileName);
            // Overwrites any earlier copy, so each test starts from the sample file.
            File.Copy(Path.Combine(dataDir, fileName), copy, true);
            return copy;
        }

        static void On(AnnoView view, string what, EventArgs e)
        {
            // Looks up Control's non-public instance method named On plus the event, for example
            // OnKeyDown. Invoke dispatches to the AnnoView override, so base handlers and
            // annotation calls run as with real input.
            typeof(Control).GetMethod("On" + what, BindingFlags.NonPublic | BindingFlags.Instance).Invoke(view, new object[] { e });
        }

        static int Width(AnnoView view)
        {
            // Reads the width from the DIB the view holds now, so it shows which page was loaded.
            return BiDIB.GetBitmapInfoHeader(view.hDib).biWidth;
        }

        /// <summary>Ends the next message box as a user would, keeping its text.</summary>
        static Func<string> AnswerMessageBox()
        {
            string text = null;
            // The timer ticks on the UI thread while the modal box runs its own message loop. This
            // relies on the box being a Form in Application.OpenForms that has a private
            // msgbox_text field.
            Timer timer = new Timer { Interval = 50 };
            timer.Tick += (sender, e) =>
            {
                foreach (Form box in Application.OpenForms)
                    if (box.GetType().Name.Contains("MessageBox") && box.Visible)
                    {
                        timer.Stop();
                        text = box.Text + ": " + box.GetType().GetField("msgbox_text", BindingFlags.NonPublic | BindingFlags.Instance).GetValue(box);
                        // Setting DialogResult ends the modal box, which lets the blocked Open
                        // return.
                        box.DialogResult = DialogResult.OK;
                        return;
                    }
            };
            timer.Start();
            // Returns a function instead of a string, because the text is filled in only after a
            // later Open shows the box.
            return () => text;
        }

        [Fact]
        public void TwoPageTiffTurnsToPageTwoWithItsAnnotations()
        {
            string tiff = Copy("two-pages.tif");
            using (AnnoData anno = AnnoData.Create())
            {
                anno.SelectPage(1);
                anno.SetNewObject(AnnoData.EnumAnnoType.A_RECT);
                // The press and release happen at the same point without a move, which still adds
                // a rectangle to page 1.
                anno.OnLButtonDown(IntPtr.Zero, new BiDisp.POINT { x = 5, y = 5 });
                anno.OnLButtonUp(IntPtr.Zero, new BiDisp.POINT { x = 5, y = 5 });
                anno.SaveIntoTiff(tiff, 0);
            }
            AnnoView view = Open(tiff).CurrentView;
            Assert.Equal(2, view.m_nNumOfPages);
            Assert.Equal(1, view.m_ImageType);
            // The title holds the page count, then the current page counted from 1.
            Assert.EndsWith("two-pages.tif - 2:1", view.Text);
            Assert.False(view.RalnoLix.SelectNext());
            On(view, "KeyDown", new KeyEventArgs(Keys.PageDown));
            Assert.Equal(1, view.m_nCurrentImage);
            Assert.Equal(80, Width(view));
            Assert.EndsWith(" - 2:2", view.Text);
            Assert.True(view.RalnoLix.SelectNext());
            // Page Down on the last page leaves the current page at 1.
            On(view, "KeyDown", new KeyEventArgs(Keys.PageDown));
            Assert.Equal(1, view.m_nCurrentImage);
            On(view, "KeyDown", new KeyEventArgs(Keys.PageUp));
            Assert.Equal(0, view.m_nCurrentImage);
            Assert.False(view.RalnoLix.SelectNext());
        }

        [Fact]
        public void BitmapOpensWithTheAnnotationFileBesideIt()
        {
            string bitmap = Copy("picture.bmp");
            // Removes an annotation file left by an earlier run, so the first open starts with no
            // objects.
            File.Delete(Path.Combine(dir, "picture.ann"));
            AnnoView first = Open(bitmap).CurrentView;
            Assert.False(first.RalnoLix.SelectNext());
            first.RalnoLix.SetNewObject(AnnoData.EnumAnnoType.A_RECT);
            // The view is not scrolled, so the mouse points are image points: from (100, 100) to
            // (160, 140) gives a rectangle 60 by 40.
            On(first, "MouseDown", new MouseEventArgs(MouseButtons.Left, 1, 100, 100, 0));
            On(first, "MouseMove", new MouseEventArgs(MouseButtons.Left, 0, 160, 140, 0));
            On(first, "MouseUp", new MouseEventArgs(MouseButtons.Left, 1, 160, 140, 0));
            Assert.True(first.RalnoLix.SaveIntoFile(Path.Combine(dir, "picture.ann")));
            // Reopening the bitmap reads picture.ann from beside it.
            AnnoView second = Open(bitmap).CurrentView;
            Assert.Equal(2, second.m_ImageType);
            Assert.True(second.RalnoLix.SelectNext());
            AnnoData.Anno_Prop p = new AnnoData.Anno_Prop();
            second.RalnoLix.GetProperties(ref p);
            Assert.Equal(new[] { (int)AnnoData.EnumAnnoType.A_RECT, 100, 100, 60, 40 }, new[] { p.lObjType, p.lPosX, p.lPosY, p.lWidth, p.lHeight });
        }

        [Fact]
        public void PdfOpensWithItsPageCountAndLoadsPageTwo()
        {
            AnnoDoc doc = Open(Path.Combine(dataDir, "two-pages.pdf"));
            Assert.Equal(2, doc.CurrentView.m_nNumOfPages);
            Assert.Equal(3, doc.CurrentView.m_ImageType);
            Assert.Equal(267, Width(doc.CurrentView));
            doc.LoadPage(1);
            Assert.Equal(400, Width(doc.CurrentView));
        }

        [Fact]
        public void PageDownGoesOnWithoutAnnotationsWhenTheAnnFileCannotBeRead()
        {
            string pdf = Copy("two-pages.pdf");
            // An empty annotation file cannot be read, yet Page Down still loads page 2, 400 wide.
            // The view then has no annotation layer.
            File.WriteAllText(Path.Combine(dir, "two-pages.ann"), "");
            AnnoView view = Open(pdf).CurrentView;
            On(view, "KeyDown", new KeyEventArgs(Keys.PageDown));
            Assert.Equal(1, view.m_nCurrentImage);
            Assert.Equal(400, Width(view));
            Assert.Null(view.RalnoLix);
        }

        [Fact]
        public void ShiftWithAnArrowMovesTheSelectedObjectByTen()
        {
            AnnoView view = Open(Copy("two-pages.tif")).CurrentView;
            view.RalnoLix.SetNewObject(AnnoData.EnumAnnoType.A_RECT);
            On(view, "MouseDown", new MouseEventArgs(MouseButtons.Left, 1, 10, 10, 0));
            On(view, "MouseUp", new MouseEventArgs(MouseButtons.Left, 1, 30, 20, 0));
            // KeyCode is Right with Shift set, which moves the rectangle made by the click from 10
            // to 20.
            On(view, "KeyDown", new KeyEventArgs(Keys.Right | Keys.Shift));
            AnnoData.Anno_Prop p = new AnnoData.Anno_Prop();
            view.RalnoLix.GetProperties(ref p);
            Assert.Equal(20, p.lPosX);
        }

        [Fact]
        public void BrokenPdfAndUnknownFileGiveTheirMessages()
        {
            // The helper is started before Open, because Open blocks while the message box is
            // shown.
            Func<string> message = AnswerMessageBox();
            AnnoDoc pdf = Open(Path.Combine(dataDir, "broken.pdf"));
            Assert.StartsWith("Annotation DLL C# Sample: Error opening \"", message());
            Assert.Equal(-1, pdf.CurrentView.m_ImageType);
            string text = Path.Combine(dir, "notes.txt");
            File.WriteAllText(text, "not an image");
            message = AnswerMessageBox();
            AnnoDoc unknown = Open(text);
            Assert.Equal("Annotation DLL C# Sample: Unrecognized image file format.", message());
            // After both failed opens, the unknown file reports 0 pages and the main window has no
            // MDI child left.
            Assert.Equal(0, unknown.CurrentView.m_nNumOfPages);
            Assert.Empty(mainWin.MdiChildren);
        }
    }
}
