/*
 * Loads a TIFF, BMP or PDF file into one view of a document and pages through it. OpenDocument
 * picks a loader by file extension, stores the PDF handle and the sidecar annotation path, and
 * fills the view's page count, image type and annotation data before showing page 0. LoadPage
 * reuses that stored handle, path and image type to swap in another page. A failed first load
 * closes the view instead of showing it.
 */
using System;
using System.Collections;
using System.IO;
using System.Text;
using System.Windows.Forms;

namespace Annotation
{
    public class AnnoDoc
	{
        public AnnoView CurrentView;
        public MainWindow mainWin;
        public int docID;
        public IntPtr m_hVPDF;
        public bool isDirty;
        public string szFileName;
        public string szAnnFileName;
        public ArrayList viewList = new ArrayList();

		public AnnoDoc(MainWindow mainWin)
		{
			isDirty = false;
			// The ID is one past the window's current document count, so with two documents open
			// this one gets 3.
			docID = mainWin.DocumentCount + 1;

            // The view is given the main window directly because the mainWin field is only set at
            // the end of this constructor.
            AnnoView newView = new AnnoView( this, mainWin );             // create a new view into the document

			viewList.Add(newView);

			CurrentView = newView;

            newView.Show();
            this.mainWin = mainWin;
        }

        /// <summary>
        /// The extension is the last four characters in upper case, so "scan.tiff" gives "TIFF" and
        /// "scan.Tif" gives ".TIF". A name shorter than four characters makes Substring throw. Any
        /// other extension leaves hDIB zero and ends in the unrecognized-format message.
        /// </summary>
        public void OpenDocument( string fileName )
        {
            // Open Disk File

            string strFileExt = fileName.ToUpper().Substring( fileName.Length - 4, 4 );
            szFileName = fileName;
            // The directory and base name are kept and the extension is swapped, so
            // "docs\scan.pdf" becomes "docs\scan.ann".
            szAnnFileName = Path.Combine(Path.GetDirectoryName(szFileName), Path.GetFileNameWithoutExtension(szFileName));
            szAnnFileName += ".ann";

            IntPtr hDIB = IntPtr.Zero;

            switch( strFileExt )
            {
                case ".TIF":
                case "TIFF":
                    // load the first page of the image
                    hDIB = BiTiff.LoadTiffIntoDIB( fileName, 0, false );

                    CurrentView.m_nNumOfPages = (short)(BiTiff.GetNumberOfImagesInTiffFile( fileName ));
                    // TIFF annotations are read from the TIFF file itself, not from the sidecar
                    // file.
                    CurrentView.RalnoLix = AnnoData.LoadFromTiff(fileName, 0);
                    CurrentView.m_ImageType = 1;	// type:  1 - tiff, 2 - bmp, 3 - pdf
                    CurrentView.m_nCurrentImage = 0;
                    break;

                case ".BMP":
                    hDIB = BiDIB.LoadDIBFromFile( fileName );
                    CurrentView.m_nNumOfPages = 1;

                    // Without a sidecar file, a newly created annotation set is used.
                    if (File.Exists(szAnnFileName)) 
                    {
                        CurrentView.RalnoLix = AnnoData.LoadFromFile(szAnnFileName);
                    }
                    else
                    {
                        CurrentView.RalnoLix = AnnoData.Create();
                    }

                    CurrentView.m_ImageType = 2;	// type:  1 - tiff, 2 - bmp, 3 - pdf
                    CurrentView.m_nCurrentImage = 0;
                    break;

                case ".PDF":
                    m_hVPDF = BiPDF.vpdf_OpenVectorPDFFile( fileName, "", 1 );
                    // If the PDF cannot be opened, the handle and hDIB stay zero and the error
                    // branch shows the library's last error text. The annotation data is still set
                    // first.
                    if( m_hVPDF != IntPtr.Zero )
                    {
                        hDIB = BiPDF.vpdf_LoadPageIntoDIB( m_hVPDF, 0, mainWin.VPdfDpiX, mainWin.VPdfDpiY, mainWin.VPdfDrawAnnotations ? 2u : 0u );
                        CurrentView.m_nNumOfPages = (short)BiPDF.vpdf_GetNumberOfPages( m_hVPDF );
                    }

                    if (File.Exists(szAnnFileName))
                    {
                        CurrentView.RalnoLix = AnnoData.LoadFromFile(szAnnFileName);
                    }
                    else
                    {
                        CurrentView.RalnoLix = AnnoData.Create();
                    }
                    CurrentView.m_ImageType = 3;	// type:  1 - tiff, 2 - bmp, 3 - pdf
                    CurrentView.m_nCurrentImage = 0;
                    break;
            }
            if( hDIB == IntPtr.Zero )
            {
                CurrentView.m_nNumOfPages = 0;
                if (strFileExt == ".PDF") 
                {
                    StringBuilder str = new StringBuilder( 512 );

                    BiPDF.vpdf_GetLastErrorText( IntPtr.Zero, str );

                    MessageBox.Show( "Error opening \"" + fileName + "\":\n" + str, "Annotation DLL C# Sample", MessageBoxButtons.OK );
                }
                else
                {
                    MessageBox.Show( "Unrecognized image file format.", "Annotation DLL C# Sample", MessageBoxButtons.OK );
                }

                CurrentView.m_ImageType = -1;
                CurrentView.Close();
                mainWin.Invalidate();
                return;
            }

            CurrentView.DisplayImage( hDIB, 136 );
            CurrentView.RalnoLix?.SelectPage(0);

			CurrentView.AfterLoadImage();
			mainWin.Invalidate();
		}

		// reads the requested page into the existing view and displays it
		public void LoadPage( short page )
		{
			// Valid pages run from 0 to one less than the page count. With 3 pages, 0 to 2 load,
			// while 3 or -1 return with no change.
			if( page >= CurrentView.m_nNumOfPages || page <= -1 )	// invalid page
			{
				return;
			}

			IntPtr hDIB;

            switch( CurrentView.m_ImageType )
			{
			    case 3: // pdf
                    hDIB = BiPDF.vpdf_LoadPageIntoDIB( m_hVPDF, (uint)page, mainWin.VPdfDpiX, mainWin.VPdfDpiY, mainWin.VPdfDrawAnnotations ? 2u : 0u );
                    break;
                default: // tiff
                    hDIB = BiTiff.LoadTiffIntoDIB( szFileName, page, false );
                    break;
			}

			// If the page fails to load, the view keeps its current page, bitmap and annotations.
			if( hDIB != IntPtr.Zero )
			{
				CurrentView.m_nCurrentImage = page;
                // The old annotation object is disposed before it is replaced.
                CurrentView.RalnoLix?.Dispose();
                switch( CurrentView.m_ImageType )
   				{
                case 1: 
                    CurrentView.RalnoLix = AnnoData.LoadFromTiff(szFileName, 0);
					break;
				default:
                    if (File.Exists(szAnnFileName))
                    {
                        CurrentView.RalnoLix = AnnoData.LoadFromFile(szAnnFileName);
                    }
                    else
                    {
                        CurrentView.RalnoLix = AnnoData.Create();
                    }
					break;
				}
				CurrentView.ResetUndoStack();
				// The previous bitmap handle is freed and zeroed before the new one is displayed,
				// so the view holds only one bitmap at a time.
				Win32.GlobalFree(CurrentView.hDib);
				CurrentView.hDib = IntPtr.Zero;
				CurrentView.DisplayImage(hDIB, 0);
                CurrentView.RalnoLix?.SelectPage(page);
                CurrentView.AfterLoadImage();

                // The window's annotation user mode is reapplied because the annotation object was
                // just recreated.
                CurrentView.RalnoLix?.SetUserMode(mainWin.UsrAnnoMode);
			}
		}
	}
}
