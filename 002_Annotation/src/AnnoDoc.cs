/*
 * Holds one opened image document and the views that show it. OpenDocument picks a loader from the
 * last four characters of the file name and stores the resulting DIB handle. For PDF it also keeps
 * a vector PDF handle for later pages. It loads annotations either from inside the TIFF or from a
 * sibling .ann file, then hands the DIB to the current view; on failure it reports the error and
 * closes that view. LoadPage reuses the stored file name, PDF handle and page count to swap in
 * another page, so OpenDocument must run first.
 */
using System;
using System.IO;
using System.Collections;
using System.Windows.Forms;

using BDTypes;

namespace Annotation
{
    public class AnnoDoc
    {
        /*************************************************************************
         *
         * Declare public variables
         *
         *************************************************************************/
       
        public Int64    m_hDib;                    // DIB Handle
        /// <summary>
        /// Zero until a PDF has been opened. OpenDocument opens a PDF only while this is still
        /// zero, and LoadPage renders later pages through this handle.
        /// </summary>
        public Int64    m_hVPDF;                    // Vector PDF handle (VPDF).

        public ArrayList viewList = new ArrayList();    // List of all open views (Windows)

        public AnnoView    CurrentView;			        // Current or active view
      	
        public MainWindow mainWin;                        // Main Window
	
        /// <summary>
        /// Derived as MainWindow.documentCount plus one; the constructor does not increment that
        /// counter itself.
        /// </summary>
        public int       docID;                            // Document ID # (count of documents created).
        public bool    isDirty;                               // If the document has been modified but not saved.
		
	public string    szFileName;				// File name of the document
        public string    szAnnFileName;			// Annotation File name of the document

        /*************************************************************************
        * AnnoDoc constructor
        *************************************************************************/
      
        public AnnoDoc( MainWindow mainWin )
        {
            isDirty = false;
            
            docID = MainWindow.documentCount + 1;

            // The view is built from the constructor argument because the mainWin field is
            // assigned last, so that field is still null while the view is created and shown.
            AnnoView toView = new AnnoView(this, mainWin);

            viewList.Add( toView );

            // Get the current View 
            CurrentView = toView;
            toView.Show();

            // Save Current main window
            this.mainWin = mainWin;
        }

        /*************************************************************************
         * OpenDocument : Document Creation Operation (open an existing document)
         *************************************************************************/
		
        public void OpenDocument(String fileName)
        {
            // Upper-cases the name and keeps its last four characters, so scan.tiff yields TIFF
            // and page.Bmp yields .BMP. A name shorter than four characters makes Substring throw.
            String ext = fileName.ToUpper().Substring(fileName.Length - 4, 4);
            szFileName = fileName;
            // The annotation file sits beside the image with the same base name; for example,
            // scans\page.bmp gives scans\page.ann.
            szAnnFileName = Path.Combine(Path.GetDirectoryName(szFileName), Path.GetFileNameWithoutExtension(szFileName) + ".ann");
            switch (ext)
            {
                case ".TIF":    // Tiff images
                case "TIFF":
                    m_hDib = CurrentView.BiTiff.LoadTiffIntoDIB( fileName, 0, false);
                    CurrentView.m_nNumOfPages = CurrentView.BiTiff.GetNumberOfImagesInTiffFile(fileName);
                    // TIFF annotations are read from the image file itself, so the .ann file is
                    // not consulted for TIFF.
                    CurrentView.RalnoLix.AnnoLoadFromTiff(fileName, 0);
                    CurrentView.m_ImageType = (int)ImageType.TIFF;
                    CurrentView.m_nCurrentImage = 0;
                    break;

                case ".BMP":    // BMP Images
                    m_hDib = CurrentView.BiDIB.LoadDIBFromFile( fileName );
                    CurrentView.m_nNumOfPages = 1;
                    if (File.Exists(this.szAnnFileName))
                        CurrentView.RalnoLix.AnnoLoadFromFile( this.szAnnFileName );
                    CurrentView.m_ImageType = (int)ImageType.BMP;
                    CurrentView.m_nCurrentImage = 0;
                    break;

                case ".CAL":    // CALS images
                    m_hDib = CurrentView.BiTiff.LoadCALS( fileName, false );
                    CurrentView.m_nNumOfPages = 1;

                    if (File.Exists(this.szAnnFileName))
                        CurrentView.RalnoLix.AnnoLoadFromFile(this.szAnnFileName);

                    CurrentView.m_ImageType = (int)ImageType.CALS;
                    CurrentView.m_nCurrentImage = 0;
                    break;

                case ".PDF":    // Portable document format .pdf
                    if (m_hVPDF == 0)                   // if VPDF has not yet been loaded, load it.
                        m_hVPDF = CurrentView.BiPDF.vpdf_OpenVectorPDFFile(fileName, "", (int)vpdfOpenType.VPDFOPEN_ENABLE_EDITS);

                    if (m_hVPDF != 0)
                    {
                        // Page 0 is rendered at the main window's DPI settings, with annotations
                        // drawn into the bitmap when VPdfDrawAnnotations is set.
                        m_hDib = CurrentView.BiPDF.vpdf_LoadPageIntoDIB(m_hVPDF, 0, this.mainWin.VPdfDpiX, this.mainWin.VPdfDpiY, this.mainWin.VPdfDrawAnnotations ? (int)vpdfRenderType.VPDFRENDER_ANNOTATIONS : (int)vpdfRenderType.VPDFRENDER_NORMAL);
                        if (m_hDib != 0)
                        {
                            // The page count is set only if page 0 rendered; otherwise the failure
                            // block below sets it to zero.
                            CurrentView.m_nNumOfPages = (Int16)CurrentView.BiPDF.vpdf_GetNumberOfPages(m_hVPDF);
                        }

                        if (File.Exists(this.szAnnFileName))
                            CurrentView.RalnoLix.AnnoLoadFromFile(this.szAnnFileName);

                        CurrentView.m_ImageType = (int)ImageType.PDF;
                        CurrentView.m_nCurrentImage = 0;
                    }
                    break;
            }


            // An unmatched extension leaves m_hDib unchanged, which is zero on a new document, so
            // it reaches this block as an unrecognized format. For PDF, a zero m_hVPDF means the
            // file never opened; otherwise only page 0 failed to render.
            if (this.m_hDib == 0)
            {
                CurrentView.m_nNumOfPages = 0;
                if (ext == ".PDF")
                {
                    if (this.m_hVPDF == 0)
                        MessageBox.Show(String.Format("Error opening the specified PDF file:\n{0}", CurrentView.BiPDF.vpdf_GetLastErrorText(m_hVPDF)));
                    else
                        MessageBox.Show(String.Format("Error loading page {0} from the vector PDF file:\n{1}", 0, CurrentView.BiPDF.vpdf_GetLastErrorText(m_hVPDF)));
                }
                else
                    MessageBox.Show("Unrecognized image file format.", "Annotation", MessageBoxButtons.OK);

                // The view is flagged BADFILE and closed, and the return skips handing a zero
                // handle to BiDisp.
                CurrentView.m_ImageType = (int)ImageType.BADFILE;
                CurrentView.Close();
                mainWin.Refresh();
                return;
            }

            // Initialize the DIB parameters
            
            CurrentView.BiDisp.hDib = m_hDib;
            CurrentView.BiDisp.FileName = fileName;

            // Initialize the annotation
            CurrentView.RalnoLix.AnnoSelectPage(0);

            // Do some operations after the image is loaded.
            CurrentView.AfterLoadImage();

            // Update the display of main window
            mainWin.Refresh();
        }

        /*********************************************************************
        * UpdateAllViews : Updates all views in the document except the sender
        ********************************************************************/
       
        public void UpdateAllViews( AnnoView sender )
        {
            for( int i = 0 ;i < viewList.Count ;i++ )
            {
                AnnoView toView = (AnnoView)viewList[i];
                // With a null sender, Equals is false for every view, which is how DeleteContents
                // repaints all of them.
                if( !toView.Equals( sender ) )
                {
                    // Invalidate followed by Update makes each view repaint at once rather than
                    // waiting for a later paint message.
                    toView.Invalidate(); 
                    toView.Update();
                }
            }
        }

        /*********************************************************************
        * DeleteContents : Refreshes all views of the document
        *
        *********************************************************************/
       
        public void DeleteContents()
        {
            this.UpdateAllViews( null );
        }

        /*************************************************************************
         * LoadPage   : Loads a new page in the image
         *************************************************************************/
		
        public void LoadPage(Int16 page)
        {
            // Accepts pages 0 through m_nNumOfPages minus one, so a 3-page file takes 0, 1 and 2.
            // Any other value returns without any change or message.
            if (page < this.CurrentView.m_nNumOfPages && page > -1)
            {
                Int64 newDib;
                switch (CurrentView.m_ImageType)
                {
                    case (int)ImageType.PDF:
                        newDib = CurrentView.BiPDF.vpdf_LoadPageIntoDIB(m_hVPDF, page, this.mainWin.VPdfDpiX, this.mainWin.VPdfDpiY, this.mainWin.VPdfDrawAnnotations ? (int)vpdfRenderType.VPDFRENDER_ANNOTATIONS : (int)vpdfRenderType.VPDFRENDER_NORMAL);
                        break;

                    default:
                        // Every non-PDF type goes through the TIFF loader. BMP and CALS report a
                        // single page, so only page 0 passes the range check for them.
                        newDib = CurrentView.BiTiff.LoadTiffIntoDIB(szFileName, page, false);
                        break;
                }


                // If the new page fails to load, the view keeps its previous page and DIB.
                if (newDib != 0)
                {
                    // This runs before m_nCurrentImage is updated, so when no .ann file exists the
                    // objects are cleared from the page being left, not the new one.
                    if (CurrentView.m_ImageType == (int)ImageType.TIFF)
                        CurrentView.RalnoLix.AnnoLoadFromTiff(szFileName, 0);
                    else if (File.Exists(szAnnFileName))
                    	CurrentView.RalnoLix.AnnoLoadFromFile(szAnnFileName);
                    else
                        CurrentView.RalnoLix.DeleteObjectsFromPage(CurrentView.m_nCurrentImage);

                    CurrentView.m_nCurrentImage = page;

                    // The display handle is switched only after annotations are reloaded and the
                    // page number is updated, so AnnoSelectPage and AfterLoadImage see the new
                    // page.
                    CurrentView.BiDisp.hDib = newDib;

                    // Initialize the annotations in the new Image page
                    CurrentView.RalnoLix.AnnoSelectPage(page);

                    // Do some operations after the image is loaded.
                    CurrentView.AfterLoadImage();

                    // Reapplies the main window's annotation user mode once the new page is shown.
                    mainWin.SetUserMode(mainWin.UsrAnnoMode);
                }
            }
        }
    }
}
