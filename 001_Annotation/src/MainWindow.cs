using System;
using System.Windows.Forms;

namespace Annotation
{
    /// <summary>
    /// The MDI main window of the DLL-based program: it opens each file named on the command line as
    /// a document and keeps the settings AnnoDoc reads.
    /// </summary>
    public class MainWindow : Form
    {
        public int DocumentCount;
        public int VPdfDpiX = 96;
        public int VPdfDpiY = 96;
        public bool VPdfDrawAnnotations = true;
        public AnnoData.EnumUserMode UsrAnnoMode = AnnoData.EnumUserMode.A_MODE_DESIGN;

        public MainWindow()
        {
            IsMdiContainer = true;
            Text = "Annotation DLL C# Sample";
            ClientSize = new System.Drawing.Size(800, 600);
        }

        [STAThread]
        static void Main(string[] args)
        {
            Application.EnableVisualStyles();
            MainWindow mainWin = new MainWindow();
            mainWin.Show();
            foreach (string fileName in args)
            {
                new AnnoDoc(mainWin).OpenDocument(fileName);
                mainWin.DocumentCount++;
            }
            Application.Run(mainWin);
        }
    }
}
