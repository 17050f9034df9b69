' Loads an image file into a document form and keeps its views in step with it. The constructor
' creates and shows the first view. OpenDocument then picks a late-bound COM loader by file
' extension, stores the returned DIB handle in m_hDib and hands it to the view's BiDisp and
' RalnoLix controls. LoadPage reloads one page of a multi-page TIFF into the same view.
' UpdateAllViews repaints the other views after one of them changes.
Option Strict Off
Option Explicit On

Imports System.Windows.Forms

Public Class AnnoDoc
    Inherits System.Windows.Forms.Form
    Public m_hDib As Long
    Public CurrentView As AnnoView
    Public mainWin As Form1        'bisample's main form
    Public docID As Long
    ''' <summary>
    ''' Holds AnnoView objects. The constructor adds the first one and also makes it CurrentView.
    ''' </summary>
    Public viewList As New ArrayList()
    Public isDirty As Boolean = False
    Public szFileName As String

    Public Sub New(ByVal MainWindow As Form1)
        MyBase.New()
        Dim newView As AnnoView
        ' The id is one more than the main window's documentCount. The count itself is not changed
        ' here.
        docID = MainWindow.documentCount + 1
        newView = New AnnoView(Me, MainWindow)
        viewList.Add(newView)
        CurrentView = newView
        newView.Show()
        mainWin = MainWindow

    End Sub


    Public Sub OpenDocument(ByVal fileName As String)
        Dim ext As String
        Dim obj As Object
        ' Takes the last four characters, uppercased. For example, "scan.tiff" gives "TIFF" and
        ' "a.bmp" gives ".BMP". A name shorter than four characters makes Substring throw.
        ext = fileName.ToUpper().Substring(fileName.Length - 4, 4)
        szFileName = fileName
        Select Case ext
            Case ".TIF", "TIFF"
                ' Option Strict Off allows these late-bound calls on an Object created from a
                ' ProgID.
                obj = CreateObject("BITIFF.BITiffCtrl.1")
                m_hDib = obj.LoadTiffIntoDIB(fileName, 0, False)

                CurrentView.m_nNumOfPages = obj.GetNumberOfImagesInTiffFile(fileName)
                'open the annotation file
                CurrentView.RalnoLix.AnnoLoadFromTiff(fileName, 0)
                ' The image type codes are 1 for TIFF, 2 for BMP, 3 for CALS and -1 after a failed
                ' load.
                CurrentView.m_ImageType = 1
                CurrentView.m_nCurrentImage = 0
                obj = Nothing
            Case ".BMP"
                obj = CreateObject("BIDIB.BIDIBCtrl.1")
                m_hDib = obj.LoadDIBFromFile(fileName)
                obj = Nothing
                CurrentView.m_nNumOfPages = 1
                CurrentView.m_ImageType = 2
                CurrentView.m_nCurrentImage = 0
            Case ".CAL"
                obj = CreateObject("BITIFF.BITiffCtrl.1")
                m_hDib = obj.LoadCALS(fileName, False)
                obj = Nothing
                CurrentView.m_nNumOfPages = 1
                CurrentView.m_ImageType = 3
                CurrentView.m_nCurrentImage = 0
        End Select


        ' A handle of 0 means the loader failed. On a new document, an unmatched extension also
        ' arrives here, because m_hDib is still 0.
        If (m_hDib = 0) Then
            'DIB load failed, return now
            CurrentView.m_nNumOfPages = 0
            MessageBox.Show("Unrecognized image file format.", "Annotation", MessageBoxButtons.OK)
            CurrentView.m_ImageType = -1
            CurrentView.Close()
            mainWin.Refresh()
            Return
        End If


        ' The DIB must reach BiDisp first, because the ImageWidth and ImageHeight read below come
        ' from it.
        CurrentView.BiDisp.hDib = m_hDib
        CurrentView.BiDisp.FileName = fileName
        'set the base DPI in annotation so that it is easier to keep track 
        'of zoom levels when multiple annotations are loaded
        CurrentView.RalnoLix.AnnoSetDPI(m_hDib)
        CurrentView.RalnoLix.AnnoUISetExtent(CurrentView.BiDisp.ImageWidth, CurrentView.BiDisp.ImageHeight)
        'set the initial current page
        CurrentView.RalnoLix.AnnoSelectPage(0)
        CurrentView.RalnoLix.AnnoUIEnableUI(True)
        CurrentView.RalnoLix.AnnoUIEnableDrawFrames(True)
        CurrentView.RalnoLix.AnnoUISetChange(False)
        CurrentView.RalnoLix.AnnoUISetRecalc(True)
        CurrentView.BiDisp.UpdateControl(0, 0, 0, 0)
        ' Both controls take their undo depth from the main window, so every document shares one
        ' setting.
        CurrentView.BiDisp.SetUndoLevel(mainWin.UndoLevel)
        CurrentView.RalnoLix.SetUndoLevel(mainWin.UndoLevel)
        CurrentView.SetTitle()
        mainWin.Refresh()
    End Sub

    Public Sub UpdateAllViews(ByVal sender As AnnoView)
        Dim i As Long
        Dim nextView As AnnoView
        Dim nViews As Long

        nViews = viewList.Count()
        For i = 0 To nViews - 1
            nextView = viewList.Item(i)
            ' Skips the sender view, which already shows its own change. Invalidate followed by
            ' Update makes each other view repaint at once.
            If (Not nextView.Equals(sender)) Then
                nextView.Invalidate()
                nextView.Update()
            End If


        Next
    End Sub
    Public Sub LoadPage(ByVal page As Short)

        ' Accepts pages 0 to m_nNumOfPages - 1. With 3 pages, only 0, 1 and 2 pass.
        If (page < CurrentView.m_nNumOfPages And page > -1) Then
            Dim hNewDib As Long
            Dim obj As Object
            obj = CreateObject("BITIFF.BITiffCtrl.1")
            hNewDib = obj.LoadTiffIntoDIB(szFileName, page, False)
            ' If the page fails to load, the view keeps its current image and page number.
            If hNewDib <> 0 Then
                CurrentView.m_nCurrentImage = page
                ' Annotations are loaded with argument 0, and the requested page is then chosen
                ' through AnnoSelectPage.
                CurrentView.RalnoLix.AnnoLoadFromTiff(szFileName, 0)
                CurrentView.BiDisp.hDib = hNewDib
                CurrentView.RalnoLix.AnnoSetDPI(hNewDib)
                CurrentView.RalnoLix.AnnoUISetExtent(CurrentView.BiDisp.ImageWidth, CurrentView.BiDisp.ImageHeight)
                'set the initial current page
                CurrentView.RalnoLix.AnnoSelectPage(page)
                CurrentView.RalnoLix.AnnoUIEnableUI(True)
                CurrentView.RalnoLix.AnnoUIEnableDrawFrames(True)
                CurrentView.RalnoLix.AnnoUISetChange(False)
                CurrentView.RalnoLix.AnnoUISetRecalc(True)
                CurrentView.BiDisp.UpdateControl(0, 0, 0, 0)
                CurrentView.SetTitle()
                CurrentView.BiDisp.SetUndoLevel(mainWin.UndoLevel)
                CurrentView.RalnoLix.SetUndoLevel(mainWin.UndoLevel)
                mainWin.SetUserMode(mainWin.UsrAnnoMode)
            End If
        End If
    End Sub
End Class
