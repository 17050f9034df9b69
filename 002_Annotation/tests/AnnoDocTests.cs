/*
 * Opens sample files through AnnoDoc into a real MainWindow, then checks what the resulting
 * AnnoView reports and draws: page count, image type, title, page width and sampled pixels. Open
 * resolves names against the data folder, and Shown captures the display control. Mouse and key
 * input is simulated by calling protected Control handlers through reflection. Modal message boxes
 * are closed by a timer from AnswerMessageBox.
 */
using System;
using System.Drawing;
using System.IO;
using System.Reflection;
using System.Windows.Forms;
using Annotation;
using BDTypes;
using Xunit;

namespace Annotation002.Tests
{
    /// <summary>AnnoDoc opening documents into the program's own MainWindow and AnnoView.</summary>
    public class AnnoDocTests : IDisposable
    {
        readonly MainWindow mainWin = new MainWindow();
        readonly string dataDir = Path.Combine(Path.GetDirectoryName(typeof(AnnoDocTests).Assembly.Location), "data");

        public AnnoDocTests()
        {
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
            // Rooted paths, such as the temporary copies, are used as given; any other name is
            // taken relative to the data folder.
            doc.OpenDocument(Path.IsPathRooted(fileName) ? fileName : Path.Combine(dataDir, fileName));
            return doc;
        }

        static Bitmap Shown(AnnoView view)
        {
            Bitmap picture = new Bitmap(view.BiDisp.Width, view.BiDisp.Height);
            view.BiDisp.DrawToBitmap(picture, new Rectangle(0, 0, picture.Width, picture.Height));
            return picture;
        }

        /// <summary>Ends the next message box as a user would, keeping its caption.</summary>
        static Func<string> AnswerMessageBox()
        {
            string caption = null;
            // A Windows Forms timer ticks on the UI thread, also while a modal box runs its
            // message loop, which is what lets it close a box that OpenDocument is waiting on.
            Timer timer = new Timer { Interval = 50 };
            timer.Tick += (sender, e) =>
            {
                foreach (Form box in Application.OpenForms)
                    if (box.GetType().Name.Contains("MessageBox") && box.Visible)
                    {
                        timer.Stop();
                        caption = box.Text;
                        box.DialogResult = DialogResult.OK;
                        return;
                    }
            };
            timer.Start();
            return () => caption;
        }

        static void Mouse(AnnoView view, string what, int x, int y)
        {
            // Invokes the protected Control.OnMouseDown or OnMouseUp of the display control by
            // name, so the view's mouse handling runs without real input; the event reports the
            // left button, one click and the given client point.
            typeof(Control).GetMethod("On" + what, BindingFlags.NonPublic | BindingFlags.Instance)
                .Invoke(view.BiDisp, new object[] { new MouseEventArgs(MouseButtons.Left, 1, x, y, 0) });
        }

        [Fact]
        public void TwoPageTiffOpensWithTwoPagesAndLoadPageMovesWithinThem()
        {
            AnnoDoc doc = Open("two-pages.tif");
            Assert.Equal(2, doc.CurrentView.m_nNumOfPages);
            Assert.Equal((int)ImageType.TIFF, doc.CurrentView.m_ImageType);
            Assert.EndsWith("two-pages.tif - 2:1", doc.CurrentView.Text);
            // LoadPage takes a zero-based index, since the title of the newly opened view ended in
            // 2:1: after LoadPage(1) the view holds the second page, which is 80 pixels wide.
            doc.LoadPage(1);
            Assert.Equal(1, doc.CurrentView.m_nCurrentImage);
            Assert.Equal(80, doc.CurrentView.BiDisp.ImageWidth);
            long shown = doc.CurrentView.BiDisp.hDib;
            // Index 2 lies past the last page of a two-page file, and the test expects both the
            // page index and the displayed DIB handle to stay unchanged.
            doc.LoadPage(2);
            Assert.Equal(1, doc.CurrentView.m_nCurrentImage);
            Assert.Equal(shown, doc.CurrentView.BiDisp.hDib);
        }

        [Fact]
        public void BitmapOpensWithTheAnnotationFileBesideIt()
        {
            string dir = Path.Combine(Path.GetTempPath(), "annotation002");
            Directory.CreateDirectory(dir);
            string bitmap = Path.Combine(dir, "picture.bmp");
            File.Copy(Path.Combine(dataDir, "picture.bmp"), bitmap, true);
            File.Delete(Path.Combine(dir, "picture.ann"));
            AnnoView first = Open(bitmap).CurrentView;
            first.RalnoLix.AnnoUISetNewObject((short)SyneVel.ObjectType.aotRect);
            Mouse(first, "MouseDown", 100, 100);
            Mouse(first, "MouseUp", 160, 140);
            Assert.True(first.RalnoLix.AnnoSaveToFile(Path.Combine(dir, "picture.ann")));
            AnnoView second = Open(bitmap).CurrentView;
            Assert.Equal((int)ImageType.BMP, second.m_ImageType);
            // The point (100,120) lies on the left side of the rectangle dragged from (100,100) to
            // (160,140), so a red pixel there shows the saved annotation was drawn over the
            // reopened bitmap.
            Assert.Equal(Color.FromArgb(255, 0, 0).ToArgb(), Shown(second).GetPixel(100, 120).ToArgb());
        }

        [Fact]
        public void PdfOpensWithItsPageCountAndPageDownTurnsThePage()
        {
            AnnoDoc doc = Open("two-pages.pdf");
            AnnoView view = doc.CurrentView;
            Assert.Equal(2, view.m_nNumOfPages);
            Assert.Equal((int)ImageType.PDF, view.m_ImageType);
            Assert.Equal(267, view.BiDisp.ImageWidth);
            Assert.Equal(Color.Blue.ToArgb(), Shown(view).GetPixel(100, 120).ToArgb());
            typeof(Control).GetMethod("OnKeyDown", BindingFlags.NonPublic | BindingFlags.Instance).Invoke(view, new object[] { new KeyEventArgs(Keys.PageDown) });
            Assert.Equal(1, view.m_nCurrentImage);
            Assert.Equal(400, view.BiDisp.ImageWidth);
            Assert.EndsWith(" - 2:2", view.Text);
        }

        [Fact]
        public void BrokenPdfUnknownFileAndMissingCalsTakeTheirErrorPaths()
        {
            Func<string> caption = AnswerMessageBox();
            AnnoDoc pdf = Open("broken.pdf");
            // The broken PDF is expected to raise a box with an empty caption; the unknown and
            // missing files below raise one captioned Annotation, the main window's title.
            Assert.Equal("", caption());
            Assert.Equal(0, pdf.m_hVPDF);
            Assert.Equal((int)ImageType.BADFILE, pdf.CurrentView.m_ImageType);
            string text = Path.Combine(Path.GetTempPath(), "annotation002-notes.txt");
            File.WriteAllText(text, "not an image");
            foreach (string fileName in new[] { text, Path.Combine(dataDir, "missing.cal") })
            {
                caption = AnswerMessageBox();
                AnnoDoc unknown = Open(fileName);
                Assert.Equal("Annotation", caption());
                Assert.Equal((int)ImageType.BADFILE, unknown.CurrentView.m_ImageType);
            }
            Assert.Empty(mainWin.MdiChildren);
        }
    }
}
