using System;
using System.Windows.Forms;

namespace Annotation
{
    /// <summary>
    /// The MDI main window of the control-based program: it opens each file named on the command
    /// line as a document and keeps the settings AnnoDoc reads.
    /// </summary>
    public class MainWindow : Form
    {
        public static int documentCount;
        public int VPdfDpiX = 96;
        public int VPdfDpiY = 96;
        public bool VPdfDrawAnnotations = true;
        public short UsrAnnoMode = (short)SyneVel.UserModes.mDesign;

        public MainWindow()
        {
            IsMdiContainer = true;
            Text = "Annotation";
            ClientSize = new System.Drawing.Size(800, 600);
        }

        /// <summary>Sets the annotation user mode of every open view.</summary>
        public void SetUserMode(short mode)
        {
            UsrAnnoMode = mode;
            foreach (Form child in MdiChildren)
                ((AnnoView)child).RalnoLix.AnnoUISetUserMode(mode);
        }

        public void OpenFile(string fileName)
        {
            new AnnoDoc(this).OpenDocument(fileName);
            documentCount++;
        }

        [STAThread]
        static void Main(string[] args)
        {
            Application.EnableVisualStyles();
            MainWindow mainWin = new MainWindow();
            mainWin.Show();
            foreach (string fileName in args)
                mainWin.OpenFile(fileName);
            Application.Run(mainWin);
        }
    }
}
