' Declares the state of the main Windows Forms window: the settings of one annotation font, an
' undo-mode value, a printer name, a document counter, and the menu items and toolbar buttons for
' its file, view, image, annotation, edit and help commands. It also declares a Win32 SendMessage
' import. Controls are held in WithEvents fields, so any Form1 method whose Handles clause names
' one of them is attached to that control's events each time the field is assigned. Every field
' starts at its default of Nothing, zero or False until code sets it.
Imports System.Runtime.InteropServices
Imports System.Drawing.Imaging
Imports VB = Microsoft.VisualBasic

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region " Private Global Variables "
    ''' <summary>
    ''' Like every Boolean field here, this starts False until code assigns it.
    ''' </summary>
    Private m_bLoaded As Boolean 'the control member variable
    ''' <summary>
    ''' aFontName through aFontStrikethru together describe one font. Before assignment they read as
    ''' Nothing, 0 and False, so code building a Font from them needs them set first.
    ''' </summary>
    Private aFontName As String 'font for annotation
    Private aFontSize As Integer 'font size for annotation
    ''' <summary>
    ''' This is an Integer rather than a Boolean bold flag, so it can carry a numeric weight and not
    ''' just on or off.
    ''' </summary>
    Private nWeight As Integer
    Private aFontItalic As Boolean
    Private aFontUnderline As Boolean
    Private aFontStrikethru As Boolean
    '2 = image undo, 3 = both annotation and image undo
    Public UsrAnnoMode As Short
    ''' <summary>
    ''' In Visual Basic .NET, Long is the 64-bit Int64, not the 32-bit Long of older Visual Basic.
    ''' </summary>
    Private pDev As Long
#End Region

    ''' <summary>
    ''' These six menu items are Private, unlike the Friend controls below, so only code inside
    ''' Form1 can reach them. WithEvents still lets Form1 methods bind to their events with Handles.
    ''' </summary>
    Private WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Private WithEvents MenuACustomMenu As System.Windows.Forms.MenuItem
    Private WithEvents menuACreateCustomMenu As System.Windows.Forms.MenuItem
    Private WithEvents menuAModifyCustomMenu As System.Windows.Forms.MenuItem
    Private WithEvents menuADeleteCustomMenu As System.Windows.Forms.MenuItem
    Private WithEvents MenuOnlineHelp As System.Windows.Forms.MenuItem
    Private PrinterName As String

    ''' <summary>
    ''' Components registered with this container are disposed together when the container is
    ''' disposed.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' MainMenu and MenuItem are the classic Windows Forms menu classes. A MenuItem only shows once
    ''' it is added to the MenuItems collection of MainMenu1 or of a parent item.
    ''' </summary>
    Friend WithEvents MainMenu1 As System.Windows.Forms.MainMenu
    Friend WithEvents MenuFile As System.Windows.Forms.MenuItem
    Friend WithEvents MenuImage As System.Windows.Forms.MenuItem
    Friend WithEvents MenuAnnotation As System.Windows.Forms.MenuItem
    Friend WithEvents MenuWindow As System.Windows.Forms.MenuItem
    Friend WithEvents MenuHelp As System.Windows.Forms.MenuItem
    Friend WithEvents MenuAbout As System.Windows.Forms.MenuItem
    Friend WithEvents MenuCascade As System.Windows.Forms.MenuItem
    Friend WithEvents MenuTile As System.Windows.Forms.MenuItem
    Friend WithEvents MenuOpen As System.Windows.Forms.MenuItem
    Friend WithEvents MenuClose As System.Windows.Forms.MenuItem
    Friend WithEvents MenuSave As System.Windows.Forms.MenuItem
    Friend WithEvents MenuSaveAs As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem5 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuPrint As System.Windows.Forms.MenuItem
    Friend WithEvents MenuPrinterSetup As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem8 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuExit As System.Windows.Forms.MenuItem
    Friend WithEvents MenuViewImage As System.Windows.Forms.MenuItem
    Friend WithEvents MenuVNormal As System.Windows.Forms.MenuItem
    Friend WithEvents MenuVFittoWindow As System.Windows.Forms.MenuItem
    Friend WithEvents MenuVFittoWidth As System.Windows.Forms.MenuItem
    Friend WithEvents MenuVScaleDPI As System.Windows.Forms.MenuItem
    Friend WithEvents MenuVCenter As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem7 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuVZoom As System.Windows.Forms.MenuItem
    Friend WithEvents MenuVZoomIn As System.Windows.Forms.MenuItem
    Friend WithEvents MenuVZoomOut As System.Windows.Forms.MenuItem
    Friend WithEvents MenuVMagnify As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem13 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuVPageNext As System.Windows.Forms.MenuItem
    Friend WithEvents MenuVPagePrev As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem16 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuVDimension As System.Windows.Forms.MenuItem
    Friend WithEvents MenuVRulers As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem19 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuVToolBar As System.Windows.Forms.MenuItem
    Friend WithEvents MenuVAnnoToolBar As System.Windows.Forms.MenuItem
    Friend WithEvents MenuView As System.Windows.Forms.MenuItem
    Friend WithEvents MenuVToolBar1 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuVAnnoToolBar1 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuIFlip As System.Windows.Forms.MenuItem
    Friend WithEvents MenuIFHoriz As System.Windows.Forms.MenuItem
    Friend WithEvents MenuIFVert As System.Windows.Forms.MenuItem
    Friend WithEvents MenuIInvert As System.Windows.Forms.MenuItem
    Friend WithEvents MenuIRotate As System.Windows.Forms.MenuItem
    Friend WithEvents MenuIR90 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuIR180 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuIR270 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuAobjects As System.Windows.Forms.MenuItem
    Friend WithEvents MenuAColor As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' There are ten color items, MenuALBlack through MenuALWhite. The annotation toolbar below
    ''' declares buttons for the same ten colors.
    ''' </summary>
    Friend WithEvents MenuALBlack As System.Windows.Forms.MenuItem
    Friend WithEvents MenuALDarkGray As System.Windows.Forms.MenuItem
    Friend WithEvents MenuALLightGray As System.Windows.Forms.MenuItem
    Friend WithEvents MenuALRed As System.Windows.Forms.MenuItem
    Friend WithEvents MenuALPurple As System.Windows.Forms.MenuItem
    Friend WithEvents MenuALBlue As System.Windows.Forms.MenuItem
    Friend WithEvents MenuALCyan As System.Windows.Forms.MenuItem
    Friend WithEvents MenuALGreen As System.Windows.Forms.MenuItem
    Friend WithEvents MenuALYellow As System.Windows.Forms.MenuItem
    Friend WithEvents MenuALWhite As System.Windows.Forms.MenuItem
    Friend WithEvents MenuALineWidth As System.Windows.Forms.MenuItem
    Friend WithEvents MenuALineType As System.Windows.Forms.MenuItem
    Friend WithEvents MenuALLine As System.Windows.Forms.MenuItem
    Friend WithEvents MenuALArrow As System.Windows.Forms.MenuItem
    Friend WithEvents MenuALFilledArrow As System.Windows.Forms.MenuItem
    Friend WithEvents MenuALDoubleArrow As System.Windows.Forms.MenuItem
    Friend WithEvents MenuALDoubleFilledArrow As System.Windows.Forms.MenuItem
    Friend WithEvents MenuAFont As System.Windows.Forms.MenuItem
    Friend WithEvents MenuALayer As System.Windows.Forms.MenuItem
    Friend WithEvents MenuASave As System.Windows.Forms.MenuItem
    Friend WithEvents MenuALoad As System.Windows.Forms.MenuItem
    Friend WithEvents MenuABurn As System.Windows.Forms.MenuItem
    Friend WithEvents MenuAOSelect As System.Windows.Forms.MenuItem
    Friend WithEvents MenuAOWhiteout As System.Windows.Forms.MenuItem
    Friend WithEvents MenuAOHighlight As System.Windows.Forms.MenuItem
    Friend WithEvents MenuAONote As System.Windows.Forms.MenuItem
    Friend WithEvents MenuAOLine As System.Windows.Forms.MenuItem
    Friend WithEvents MenuAORect As System.Windows.Forms.MenuItem
    Friend WithEvents MenuAORoundedrect As System.Windows.Forms.MenuItem
    Friend WithEvents MenuAOEllipse As System.Windows.Forms.MenuItem
    Friend WithEvents MenuAOText As System.Windows.Forms.MenuItem
    Friend WithEvents MenuAOMetaFile As System.Windows.Forms.MenuItem
    Friend WithEvents MenuAOStamp As System.Windows.Forms.MenuItem
    Friend WithEvents MenuAORubberStamp As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' Each MenuR item is a separate MenuItem, so a handler tells them apart by which item raised
    ''' the event or by which field it compares against.
    ''' </summary>
    Friend WithEvents MenuRApproved As System.Windows.Forms.MenuItem
    Friend WithEvents MenuRAssigned As System.Windows.Forms.MenuItem
    Friend WithEvents MenuRChecked As System.Windows.Forms.MenuItem
    Friend WithEvents MenuRClient As System.Windows.Forms.MenuItem
    Friend WithEvents MenuRConfidential As System.Windows.Forms.MenuItem
    Friend WithEvents MenuRCopy As System.Windows.Forms.MenuItem
    Friend WithEvents MenuRDraft As System.Windows.Forms.MenuItem
    Friend WithEvents MenuRExtended As System.Windows.Forms.MenuItem
    Friend WithEvents MenuRFax As System.Windows.Forms.MenuItem
    Friend WithEvents MenuRFaxed As System.Windows.Forms.MenuItem
    Friend WithEvents MenuRImportant As System.Windows.Forms.MenuItem
    Friend WithEvents MenuRInvoice As System.Windows.Forms.MenuItem
    Friend WithEvents MenuRNotice As System.Windows.Forms.MenuItem
    Friend WithEvents MenuROfficial As System.Windows.Forms.MenuItem
    Friend WithEvents MenuROnfile As System.Windows.Forms.MenuItem
    Friend WithEvents MenuRPaid As System.Windows.Forms.MenuItem
    Friend WithEvents MenuRPassed As System.Windows.Forms.MenuItem
    Friend WithEvents MenuRPending As System.Windows.Forms.MenuItem
    Friend WithEvents MenuRProcessed As System.Windows.Forms.MenuItem
    Friend WithEvents MenuRReceived As System.Windows.Forms.MenuItem
    Friend WithEvents MenuRRejected As System.Windows.Forms.MenuItem
    Friend WithEvents MenuRRelease As System.Windows.Forms.MenuItem
    Friend WithEvents MenuRSecret As System.Windows.Forms.MenuItem
    Friend WithEvents MenuRSent As System.Windows.Forms.MenuItem
    Friend WithEvents MenuRShipped As System.Windows.Forms.MenuItem
    Friend WithEvents MenuRTopSecret As System.Windows.Forms.MenuItem
    Friend WithEvents MenuRUrgent As System.Windows.Forms.MenuItem
    Friend WithEvents MenuRVoid As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' ToolBar raises one ButtonClick event for all of its buttons and passes the pressed
    ''' ToolBarButton in the event arguments. Per-button fields like the ones below are what a
    ''' handler compares that button against. Each button draws its picture from the toolbar's
    ''' ImageList by index.
    ''' </summary>
    Friend WithEvents ImageList As System.Windows.Forms.ImageList
    Friend WithEvents ToolBar As System.Windows.Forms.ToolBar
    ''' <summary>
    ''' Both dialogs report their result through properties, PrinterSettings for printDialog and
    ''' Font for fontDialog, which are read after ShowDialog returns OK.
    ''' </summary>
    Friend WithEvents printDialog As System.Windows.Forms.PrintDialog
    Friend WithEvents fontDialog As System.Windows.Forms.FontDialog
    ''' <summary>
    ''' This is Public, so code outside Form1 can read and change it. It is 64-bit and starts at 0.
    ''' </summary>
    Public documentCount As Long
    Friend WithEvents openButton As System.Windows.Forms.ToolBarButton
    Friend WithEvents saveButton As System.Windows.Forms.ToolBarButton
    Friend WithEvents printButton As System.Windows.Forms.ToolBarButton
    Friend WithEvents Sep1 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ShowNormalButton As System.Windows.Forms.ToolBarButton
    Friend WithEvents ShowDPIButton As System.Windows.Forms.ToolBarButton
    Friend WithEvents ShowWidthButton As System.Windows.Forms.ToolBarButton
    Friend WithEvents ShowWindowButton As System.Windows.Forms.ToolBarButton
    Friend WithEvents ShowCenterButton As System.Windows.Forms.ToolBarButton
    Friend WithEvents Sep2 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ZoomInButton As System.Windows.Forms.ToolBarButton
    Friend WithEvents ZoomoutButton As System.Windows.Forms.ToolBarButton
    Friend WithEvents ZoomButton As System.Windows.Forms.ToolBarButton
    Friend WithEvents MagnifyButton As System.Windows.Forms.ToolBarButton
    Friend WithEvents Sep3 As System.Windows.Forms.ToolBarButton
    Friend WithEvents PageNextButton As System.Windows.Forms.ToolBarButton
    Friend WithEvents PagePrevButton As System.Windows.Forms.ToolBarButton
    Friend WithEvents Sep4 As System.Windows.Forms.ToolBarButton
    Friend WithEvents Rotate90Button As System.Windows.Forms.ToolBarButton
    Friend WithEvents Rotate270Button As System.Windows.Forms.ToolBarButton
    Friend WithEvents FlipHorButton As System.Windows.Forms.ToolBarButton
    Friend WithEvents FlipVertButton As System.Windows.Forms.ToolBarButton
    Friend WithEvents InvertButton As System.Windows.Forms.ToolBarButton
    Friend WithEvents Sep5 As System.Windows.Forms.ToolBarButton
    Friend WithEvents DimensionButton As System.Windows.Forms.ToolBarButton
    Friend WithEvents AboutButton As System.Windows.Forms.ToolBarButton
    Friend WithEvents Sep7 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ExitButton As System.Windows.Forms.ToolBarButton
    ''' <summary>
    ''' This second image list and toolbar are separate from ImageList and ToolBar. A button's
    ''' ImageIndex refers to the ImageList of the toolbar that holds it, so annotation buttons
    ''' number their images independently of the main toolbar.
    ''' </summary>
    Friend WithEvents AnnoImageList As System.Windows.Forms.ImageList
    Friend WithEvents AnnoToolBar As System.Windows.Forms.ToolBar
    Friend WithEvents ASep1 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ASelectButton As System.Windows.Forms.ToolBarButton
    Friend WithEvents AEllipseButton As System.Windows.Forms.ToolBarButton
    Friend WithEvents AHighlightButton As System.Windows.Forms.ToolBarButton
    Friend WithEvents ALineButton As System.Windows.Forms.ToolBarButton
    Friend WithEvents ANoteButton As System.Windows.Forms.ToolBarButton
    Friend WithEvents ARectButton As System.Windows.Forms.ToolBarButton
    Friend WithEvents ARoundRectButton As System.Windows.Forms.ToolBarButton
    Friend WithEvents ATextButton As System.Windows.Forms.ToolBarButton
    Friend WithEvents AStampButton As System.Windows.Forms.ToolBarButton
    Friend WithEvents AWhiteoutButton As System.Windows.Forms.ToolBarButton
    Friend WithEvents AMetaButton As System.Windows.Forms.ToolBarButton
    Friend WithEvents ASep2 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ALoadButton As System.Windows.Forms.ToolBarButton
    Friend WithEvents ASaveButton As System.Windows.Forms.ToolBarButton
    Friend WithEvents ABurnButton As System.Windows.Forms.ToolBarButton
    Friend WithEvents ASep3 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ABlackButton As System.Windows.Forms.ToolBarButton
    Friend WithEvents ADarkGrayButton As System.Windows.Forms.ToolBarButton
    Friend WithEvents ALightGrayButton As System.Windows.Forms.ToolBarButton
    Friend WithEvents AGreenButton As System.Windows.Forms.ToolBarButton
    Friend WithEvents APurpleButton As System.Windows.Forms.ToolBarButton
    Friend WithEvents ABlueButton As System.Windows.Forms.ToolBarButton
    Friend WithEvents ACyanButton As System.Windows.Forms.ToolBarButton
    Friend WithEvents AYellowButton As System.Windows.Forms.ToolBarButton
    Friend WithEvents ARedButton As System.Windows.Forms.ToolBarButton
    Friend WithEvents AWhiteButton As System.Windows.Forms.ToolBarButton
    Friend WithEvents MenuAOFreehand As System.Windows.Forms.MenuItem
    Friend WithEvents AFreehandButton As System.Windows.Forms.ToolBarButton
    Friend WithEvents AFontButton As System.Windows.Forms.ToolBarButton
    Friend WithEvents MenuAChangeNoteTextColor As System.Windows.Forms.MenuItem
    Friend WithEvents MenuASaveSel As System.Windows.Forms.MenuItem
    Friend WithEvents MenuACCustomize As System.Windows.Forms.MenuItem
    Friend WithEvents MenuAEdit As System.Windows.Forms.MenuItem
    Friend WithEvents MenuAECopy As System.Windows.Forms.MenuItem
    Friend WithEvents MenuAEPaste As System.Windows.Forms.MenuItem
    Friend WithEvents MenuAECut As System.Windows.Forms.MenuItem
    Friend WithEvents MenuATextAlignment As System.Windows.Forms.MenuItem
    Friend WithEvents MenuATLeft As System.Windows.Forms.MenuItem
    Friend WithEvents MenuATCenter As System.Windows.Forms.MenuItem
    Friend WithEvents MenuATRight As System.Windows.Forms.MenuItem
    Friend WithEvents MenuAODeselect As System.Windows.Forms.MenuItem
    Friend WithEvents MenuARotate As System.Windows.Forms.MenuItem
    Friend WithEvents MenuAR90 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuAR180 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuAR270 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItemEdit As System.Windows.Forms.MenuItem
    Friend WithEvents MenuEUndo As System.Windows.Forms.MenuItem
    Friend WithEvents MenuEUAnnotation As System.Windows.Forms.MenuItem
    Friend WithEvents MenuEUImage As System.Windows.Forms.MenuItem
    Friend WithEvents MenuEUSet As System.Windows.Forms.MenuItem
    Friend WithEvents MenuAUserMode As System.Windows.Forms.MenuItem
    Friend WithEvents MenuAUDesign As System.Windows.Forms.MenuItem
    Friend WithEvents MenuAURun As System.Windows.Forms.MenuItem
    Friend WithEvents MenuATCenterVer As System.Windows.Forms.MenuItem
    Friend WithEvents MenuATTop As System.Windows.Forms.MenuItem
    Friend WithEvents MenuATBottom As System.Windows.Forms.MenuItem
    Friend WithEvents MenuAOVoice As System.Windows.Forms.MenuItem
    Friend WithEvents AVoiceButton As System.Windows.Forms.ToolBarButton

    ''' <summary>
    ''' Declare without Unicode or Auto marshals strings as ANSI, matching the SendMessageA entry
    ''' point in user32.dll. Arguments are matched by position, not by name, so the third argument
    ''' reaches the Win32 wParam slot and the fourth the lParam slot.
    ''' </summary>
    Private Declare Function SendMessage Lib "user32.dll" Alias "SendMessageA" (ByVal hwnd As IntPtr, ByVal message As Integer, _
    ByVal lParam As Integer, ByVal wParam As Integer) As Integer

End Class
