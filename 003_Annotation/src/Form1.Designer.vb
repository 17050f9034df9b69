Option Strict Off
Option Explicit On
Imports System.Runtime.InteropServices
Imports AxBIDISPLib
Imports BIDISPLib
Imports SyneVel
Imports AxSyneVel
Imports AxBIPRINTLib
Imports BIPRINTLib

Partial Public Class Form1
	Inherits System.Windows.Forms.Form

	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		components = New System.ComponentModel.Container()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
		Me.MainMenu1 = New System.Windows.Forms.MainMenu(Me.components)
		Me.MenuFile = New System.Windows.Forms.MenuItem()
		Me.MenuOpen = New System.Windows.Forms.MenuItem()
		Me.MenuClose = New System.Windows.Forms.MenuItem()
		Me.MenuSave = New System.Windows.Forms.MenuItem()
		Me.MenuSaveAs = New System.Windows.Forms.MenuItem()
		Me.MenuItem5 = New System.Windows.Forms.MenuItem()
		Me.MenuPrint = New System.Windows.Forms.MenuItem()
		Me.MenuPrinterSetup = New System.Windows.Forms.MenuItem()
		Me.MenuItem8 = New System.Windows.Forms.MenuItem()
		Me.MenuExit = New System.Windows.Forms.MenuItem()
		Me.MenuItemEdit = New System.Windows.Forms.MenuItem()
		Me.MenuEUndo = New System.Windows.Forms.MenuItem()
		Me.MenuEUAnnotation = New System.Windows.Forms.MenuItem()
		Me.MenuEUImage = New System.Windows.Forms.MenuItem()
		Me.MenuEUSet = New System.Windows.Forms.MenuItem()
		Me.MenuViewImage = New System.Windows.Forms.MenuItem()
		Me.MenuVNormal = New System.Windows.Forms.MenuItem()
		Me.MenuVFittoWindow = New System.Windows.Forms.MenuItem()
		Me.MenuVFittoWidth = New System.Windows.Forms.MenuItem()
		Me.MenuVScaleDPI = New System.Windows.Forms.MenuItem()
		Me.MenuVCenter = New System.Windows.Forms.MenuItem()
		Me.MenuItem7 = New System.Windows.Forms.MenuItem()
		Me.MenuVZoom = New System.Windows.Forms.MenuItem()
		Me.MenuVZoomIn = New System.Windows.Forms.MenuItem()
		Me.MenuVZoomOut = New System.Windows.Forms.MenuItem()
		Me.MenuVMagnify = New System.Windows.Forms.MenuItem()
		Me.MenuItem13 = New System.Windows.Forms.MenuItem()
		Me.MenuVPageNext = New System.Windows.Forms.MenuItem()
		Me.MenuVPagePrev = New System.Windows.Forms.MenuItem()
		Me.MenuItem16 = New System.Windows.Forms.MenuItem()
		Me.MenuVDimension = New System.Windows.Forms.MenuItem()
		Me.MenuVRulers = New System.Windows.Forms.MenuItem()
		Me.MenuItem19 = New System.Windows.Forms.MenuItem()
		Me.MenuVToolBar = New System.Windows.Forms.MenuItem()
		Me.MenuVAnnoToolBar = New System.Windows.Forms.MenuItem()
		Me.MenuView = New System.Windows.Forms.MenuItem()
		Me.MenuVToolBar1 = New System.Windows.Forms.MenuItem()
		Me.MenuVAnnoToolBar1 = New System.Windows.Forms.MenuItem()
		Me.MenuImage = New System.Windows.Forms.MenuItem()
		Me.MenuIFlip = New System.Windows.Forms.MenuItem()
		Me.MenuIFHoriz = New System.Windows.Forms.MenuItem()
		Me.MenuIFVert = New System.Windows.Forms.MenuItem()
		Me.MenuIInvert = New System.Windows.Forms.MenuItem()
		Me.MenuIRotate = New System.Windows.Forms.MenuItem()
		Me.MenuIR90 = New System.Windows.Forms.MenuItem()
		Me.MenuIR180 = New System.Windows.Forms.MenuItem()
		Me.MenuIR270 = New System.Windows.Forms.MenuItem()
		Me.MenuAnnotation = New System.Windows.Forms.MenuItem()
		Me.MenuAUserMode = New System.Windows.Forms.MenuItem()
		Me.MenuAUDesign = New System.Windows.Forms.MenuItem()
		Me.MenuAURun = New System.Windows.Forms.MenuItem()
		Me.MenuAEdit = New System.Windows.Forms.MenuItem()
		Me.MenuAECopy = New System.Windows.Forms.MenuItem()
		Me.MenuAEPaste = New System.Windows.Forms.MenuItem()
		Me.MenuAECut = New System.Windows.Forms.MenuItem()
		Me.MenuAobjects = New System.Windows.Forms.MenuItem()
		Me.MenuAOSelect = New System.Windows.Forms.MenuItem()
		Me.MenuAODeselect = New System.Windows.Forms.MenuItem()
		Me.MenuAOWhiteout = New System.Windows.Forms.MenuItem()
		Me.MenuAOHighlight = New System.Windows.Forms.MenuItem()
		Me.MenuAONote = New System.Windows.Forms.MenuItem()
		Me.MenuAOLine = New System.Windows.Forms.MenuItem()
		Me.MenuAORect = New System.Windows.Forms.MenuItem()
		Me.MenuAORoundedrect = New System.Windows.Forms.MenuItem()
		Me.MenuAOEllipse = New System.Windows.Forms.MenuItem()
		Me.MenuAOText = New System.Windows.Forms.MenuItem()
		Me.MenuAOFreehand = New System.Windows.Forms.MenuItem()
		Me.MenuAOMetaFile = New System.Windows.Forms.MenuItem()
		Me.MenuAOStamp = New System.Windows.Forms.MenuItem()
		Me.MenuAORubberStamp = New System.Windows.Forms.MenuItem()
		Me.MenuRApproved = New System.Windows.Forms.MenuItem()
		Me.MenuRAssigned = New System.Windows.Forms.MenuItem()
		Me.MenuRChecked = New System.Windows.Forms.MenuItem()
		Me.MenuRClient = New System.Windows.Forms.MenuItem()
		Me.MenuRConfidential = New System.Windows.Forms.MenuItem()
		Me.MenuRCopy = New System.Windows.Forms.MenuItem()
		Me.MenuRDraft = New System.Windows.Forms.MenuItem()
		Me.MenuRExtended = New System.Windows.Forms.MenuItem()
		Me.MenuRFax = New System.Windows.Forms.MenuItem()
		Me.MenuRFaxed = New System.Windows.Forms.MenuItem()
		Me.MenuRImportant = New System.Windows.Forms.MenuItem()
		Me.MenuRInvoice = New System.Windows.Forms.MenuItem()
		Me.MenuRNotice = New System.Windows.Forms.MenuItem()
		Me.MenuROfficial = New System.Windows.Forms.MenuItem()
		Me.MenuROnfile = New System.Windows.Forms.MenuItem()
		Me.MenuRPaid = New System.Windows.Forms.MenuItem()
		Me.MenuRPassed = New System.Windows.Forms.MenuItem()
		Me.MenuRPending = New System.Windows.Forms.MenuItem()
		Me.MenuRProcessed = New System.Windows.Forms.MenuItem()
		Me.MenuRReceived = New System.Windows.Forms.MenuItem()
		Me.MenuRRejected = New System.Windows.Forms.MenuItem()
		Me.MenuRRelease = New System.Windows.Forms.MenuItem()
		Me.MenuRSecret = New System.Windows.Forms.MenuItem()
		Me.MenuRSent = New System.Windows.Forms.MenuItem()
		Me.MenuRShipped = New System.Windows.Forms.MenuItem()
		Me.MenuRTopSecret = New System.Windows.Forms.MenuItem()
		Me.MenuRUrgent = New System.Windows.Forms.MenuItem()
		Me.MenuRVoid = New System.Windows.Forms.MenuItem()
		Me.MenuAOVoice = New System.Windows.Forms.MenuItem()
		Me.MenuARotate = New System.Windows.Forms.MenuItem()
		Me.MenuAR90 = New System.Windows.Forms.MenuItem()
		Me.MenuAR180 = New System.Windows.Forms.MenuItem()
		Me.MenuAR270 = New System.Windows.Forms.MenuItem()
		Me.MenuAColor = New System.Windows.Forms.MenuItem()
		Me.MenuALBlack = New System.Windows.Forms.MenuItem()
		Me.MenuALDarkGray = New System.Windows.Forms.MenuItem()
		Me.MenuALLightGray = New System.Windows.Forms.MenuItem()
		Me.MenuALRed = New System.Windows.Forms.MenuItem()
		Me.MenuALPurple = New System.Windows.Forms.MenuItem()
		Me.MenuALBlue = New System.Windows.Forms.MenuItem()
		Me.MenuALCyan = New System.Windows.Forms.MenuItem()
		Me.MenuALGreen = New System.Windows.Forms.MenuItem()
		Me.MenuALYellow = New System.Windows.Forms.MenuItem()
		Me.MenuALWhite = New System.Windows.Forms.MenuItem()
		Me.MenuACCustomize = New System.Windows.Forms.MenuItem()
		Me.MenuALineWidth = New System.Windows.Forms.MenuItem()
		Me.MenuALineType = New System.Windows.Forms.MenuItem()
		Me.MenuALLine = New System.Windows.Forms.MenuItem()
		Me.MenuALArrow = New System.Windows.Forms.MenuItem()
		Me.MenuALFilledArrow = New System.Windows.Forms.MenuItem()
		Me.MenuALDoubleArrow = New System.Windows.Forms.MenuItem()
		Me.MenuALDoubleFilledArrow = New System.Windows.Forms.MenuItem()
		Me.MenuATextAlignment = New System.Windows.Forms.MenuItem()
		Me.MenuATCenter = New System.Windows.Forms.MenuItem()
		Me.MenuATCenterVer = New System.Windows.Forms.MenuItem()
		Me.MenuATLeft = New System.Windows.Forms.MenuItem()
		Me.MenuATRight = New System.Windows.Forms.MenuItem()
		Me.MenuATTop = New System.Windows.Forms.MenuItem()
		Me.MenuATBottom = New System.Windows.Forms.MenuItem()
		Me.MenuAFont = New System.Windows.Forms.MenuItem()
		Me.MenuAChangeNoteTextColor = New System.Windows.Forms.MenuItem()
		Me.MenuALayer = New System.Windows.Forms.MenuItem()
		Me.MenuASave = New System.Windows.Forms.MenuItem()
		Me.MenuASaveSel = New System.Windows.Forms.MenuItem()
		Me.MenuALoad = New System.Windows.Forms.MenuItem()
		Me.MenuABurn = New System.Windows.Forms.MenuItem()
		Me.MenuItem1 = New System.Windows.Forms.MenuItem()
		Me.MenuACustomMenu = New System.Windows.Forms.MenuItem()
		Me.menuACreateCustomMenu = New System.Windows.Forms.MenuItem()
		Me.menuAModifyCustomMenu = New System.Windows.Forms.MenuItem()
		Me.menuADeleteCustomMenu = New System.Windows.Forms.MenuItem()
		Me.MenuWindow = New System.Windows.Forms.MenuItem()
		Me.MenuCascade = New System.Windows.Forms.MenuItem()
		Me.MenuTile = New System.Windows.Forms.MenuItem()
		Me.MenuHelp = New System.Windows.Forms.MenuItem()
		Me.MenuOnlineHelp = New System.Windows.Forms.MenuItem()
		Me.MenuAbout = New System.Windows.Forms.MenuItem()
		Me.ImageList = New System.Windows.Forms.ImageList(Me.components)
		Me.ToolBar = New System.Windows.Forms.ToolBar()
		Me.openButton = New System.Windows.Forms.ToolBarButton()
		Me.saveButton = New System.Windows.Forms.ToolBarButton()
		Me.printButton = New System.Windows.Forms.ToolBarButton()
		Me.Sep1 = New System.Windows.Forms.ToolBarButton()
		Me.ShowNormalButton = New System.Windows.Forms.ToolBarButton()
		Me.ShowDPIButton = New System.Windows.Forms.ToolBarButton()
		Me.ShowWidthButton = New System.Windows.Forms.ToolBarButton()
		Me.ShowWindowButton = New System.Windows.Forms.ToolBarButton()
		Me.ShowCenterButton = New System.Windows.Forms.ToolBarButton()
		Me.Sep2 = New System.Windows.Forms.ToolBarButton()
		Me.ZoomInButton = New System.Windows.Forms.ToolBarButton()
		Me.ZoomoutButton = New System.Windows.Forms.ToolBarButton()
		Me.ZoomButton = New System.Windows.Forms.ToolBarButton()
		Me.MagnifyButton = New System.Windows.Forms.ToolBarButton()
		Me.Sep3 = New System.Windows.Forms.ToolBarButton()
		Me.PageNextButton = New System.Windows.Forms.ToolBarButton()
		Me.PagePrevButton = New System.Windows.Forms.ToolBarButton()
		Me.Sep4 = New System.Windows.Forms.ToolBarButton()
		Me.Rotate90Button = New System.Windows.Forms.ToolBarButton()
		Me.Rotate270Button = New System.Windows.Forms.ToolBarButton()
		Me.FlipHorButton = New System.Windows.Forms.ToolBarButton()
		Me.FlipVertButton = New System.Windows.Forms.ToolBarButton()
		Me.InvertButton = New System.Windows.Forms.ToolBarButton()
		Me.Sep5 = New System.Windows.Forms.ToolBarButton()
		Me.DimensionButton = New System.Windows.Forms.ToolBarButton()
		Me.AboutButton = New System.Windows.Forms.ToolBarButton()
		Me.Sep7 = New System.Windows.Forms.ToolBarButton()
		Me.ExitButton = New System.Windows.Forms.ToolBarButton()
		Me.printDialog = New System.Windows.Forms.PrintDialog()
		Me.fontDialog = New System.Windows.Forms.FontDialog()
		Me.AnnoImageList = New System.Windows.Forms.ImageList(Me.components)
		Me.AnnoToolBar = New System.Windows.Forms.ToolBar()
		Me.ASep1 = New System.Windows.Forms.ToolBarButton()
		Me.ASelectButton = New System.Windows.Forms.ToolBarButton()
		Me.AEllipseButton = New System.Windows.Forms.ToolBarButton()
		Me.AHighlightButton = New System.Windows.Forms.ToolBarButton()
		Me.ALineButton = New System.Windows.Forms.ToolBarButton()
		Me.ANoteButton = New System.Windows.Forms.ToolBarButton()
		Me.AFontButton = New System.Windows.Forms.ToolBarButton()
		Me.ARectButton = New System.Windows.Forms.ToolBarButton()
		Me.ARoundRectButton = New System.Windows.Forms.ToolBarButton()
		Me.ATextButton = New System.Windows.Forms.ToolBarButton()
		Me.AFreehandButton = New System.Windows.Forms.ToolBarButton()
		Me.AStampButton = New System.Windows.Forms.ToolBarButton()
		Me.AWhiteoutButton = New System.Windows.Forms.ToolBarButton()
		Me.AMetaButton = New System.Windows.Forms.ToolBarButton()
		Me.AVoiceButton = New System.Windows.Forms.ToolBarButton()
		Me.ASep2 = New System.Windows.Forms.ToolBarButton()
		Me.ALoadButton = New System.Windows.Forms.ToolBarButton()
		Me.ASaveButton = New System.Windows.Forms.ToolBarButton()
		Me.ABurnButton = New System.Windows.Forms.ToolBarButton()
		Me.ASep3 = New System.Windows.Forms.ToolBarButton()
		Me.ABlackButton = New System.Windows.Forms.ToolBarButton()
		Me.ADarkGrayButton = New System.Windows.Forms.ToolBarButton()
		Me.ALightGrayButton = New System.Windows.Forms.ToolBarButton()
		Me.AGreenButton = New System.Windows.Forms.ToolBarButton()
		Me.APurpleButton = New System.Windows.Forms.ToolBarButton()
		Me.ABlueButton = New System.Windows.Forms.ToolBarButton()
		Me.ACyanButton = New System.Windows.Forms.ToolBarButton()
		Me.AYellowButton = New System.Windows.Forms.ToolBarButton()
		Me.ARedButton = New System.Windows.Forms.ToolBarButton()
		Me.AWhiteButton = New System.Windows.Forms.ToolBarButton()
		Me.SuspendLayout()
		'
		'MainMenu1
		'
		Me.MainMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuFile, Me.MenuItemEdit, Me.MenuViewImage, Me.MenuView, Me.MenuImage, Me.MenuAnnotation, Me.MenuWindow, Me.MenuHelp})
		'
		'MenuFile
		'
		Me.MenuFile.Index = 0
		Me.MenuFile.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuOpen, Me.MenuClose, Me.MenuSave, Me.MenuSaveAs, Me.MenuItem5, Me.MenuPrint, Me.MenuPrinterSetup, Me.MenuItem8, Me.MenuExit})
		Me.MenuFile.Text = "&File"
		'
		'MenuOpen
		'
		Me.MenuOpen.Index = 0
		Me.MenuOpen.Text = "&Open..."
		'
		'MenuClose
		'
		Me.MenuClose.Index = 1
		Me.MenuClose.Text = "&Close"
		'
		'MenuSave
		'
		Me.MenuSave.Index = 2
		Me.MenuSave.Text = "&Save"
		'
		'MenuSaveAs
		'
		Me.MenuSaveAs.Index = 3
		Me.MenuSaveAs.Text = "Save &As..."
		'
		'MenuItem5
		'
		Me.MenuItem5.Index = 4
		Me.MenuItem5.Text = "-"
		'
		'MenuPrint
		'
		Me.MenuPrint.Index = 5
		Me.MenuPrint.Text = "&Print..."
		'
		'MenuPrinterSetup
		'
		Me.MenuPrinterSetup.Index = 6
		Me.MenuPrinterSetup.Text = "Printer Setup"
		'
		'MenuItem8
		'
		Me.MenuItem8.Index = 7
		Me.MenuItem8.Text = "-"
		'
		'MenuExit
		'
		Me.MenuExit.Index = 8
		Me.MenuExit.Text = "E&xit"
		'
		'MenuItemEdit
		'
		Me.MenuItemEdit.Index = 1
		Me.MenuItemEdit.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuEUndo})
		Me.MenuItemEdit.Text = "&Edit"
		'
		'MenuEUndo
		'
		Me.MenuEUndo.Index = 0
		Me.MenuEUndo.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuEUAnnotation, Me.MenuEUImage, Me.MenuEUSet})
		Me.MenuEUndo.Text = "&Undo"
		'
		'MenuEUAnnotation
		'
		Me.MenuEUAnnotation.Index = 0
		Me.MenuEUAnnotation.Text = "Undo &Annotation"
		'
		'MenuEUImage
		'
		Me.MenuEUImage.Index = 1
		Me.MenuEUImage.Text = "Undo &Image"
		'
		'MenuEUSet
		'
		Me.MenuEUSet.Index = 2
		Me.MenuEUSet.Text = "&Set Undo Level"
		'
		'MenuViewImage
		'
		Me.MenuViewImage.Index = 2
		Me.MenuViewImage.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuVNormal, Me.MenuVFittoWindow, Me.MenuVFittoWidth, Me.MenuVScaleDPI, Me.MenuVCenter, Me.MenuItem7, Me.MenuVZoom, Me.MenuVZoomIn, Me.MenuVZoomOut, Me.MenuVMagnify, Me.MenuItem13, Me.MenuVPageNext, Me.MenuVPagePrev, Me.MenuItem16, Me.MenuVDimension, Me.MenuVRulers, Me.MenuItem19, Me.MenuVToolBar, Me.MenuVAnnoToolBar})
		Me.MenuViewImage.Text = "&View"
		'
		'MenuVNormal
		'
		Me.MenuVNormal.Index = 0
		Me.MenuVNormal.Text = "Show &Normal"
		'
		'MenuVFittoWindow
		'
		Me.MenuVFittoWindow.Index = 1
		Me.MenuVFittoWindow.Text = "Fit to &Window"
		'
		'MenuVFittoWidth
		'
		Me.MenuVFittoWidth.Index = 2
		Me.MenuVFittoWidth.Text = "Fit into W&idth"
		'
		'MenuVScaleDPI
		'
		Me.MenuVScaleDPI.Index = 3
		Me.MenuVScaleDPI.Text = "Scale &DPI"
		'
		'MenuVCenter
		'
		Me.MenuVCenter.Index = 4
		Me.MenuVCenter.Text = "&Center Image"
		'
		'MenuItem7
		'
		Me.MenuItem7.Index = 5
		Me.MenuItem7.Text = "-"
		'
		'MenuVZoom
		'
		Me.MenuVZoom.Index = 6
		Me.MenuVZoom.Text = "&Zoom"
		'
		'MenuVZoomIn
		'
		Me.MenuVZoomIn.Index = 7
		Me.MenuVZoomIn.Text = "Zoom &In"
		'
		'MenuVZoomOut
		'
		Me.MenuVZoomOut.Index = 8
		Me.MenuVZoomOut.Text = "Zoom &Out"
		'
		'MenuVMagnify
		'
		Me.MenuVMagnify.Index = 9
		Me.MenuVMagnify.Text = "Magnify &Glass"
		'
		'MenuItem13
		'
		Me.MenuItem13.Index = 10
		Me.MenuItem13.Text = "-"
		'
		'MenuVPageNext
		'
		Me.MenuVPageNext.Index = 11
		Me.MenuVPageNext.Text = "Page &Forward"
		'
		'MenuVPagePrev
		'
		Me.MenuVPagePrev.Index = 12
		Me.MenuVPagePrev.Text = "Page &Backward"
		'
		'MenuItem16
		'
		Me.MenuItem16.Index = 13
		Me.MenuItem16.Text = "-"
		'
		'MenuVDimension
		'
		Me.MenuVDimension.Index = 14
		Me.MenuVDimension.Text = "Dim&ensions"
		'
		'MenuVRulers
		'
		Me.MenuVRulers.Index = 15
		Me.MenuVRulers.Text = "&Rulers"
		'
		'MenuItem19
		'
		Me.MenuItem19.Index = 16
		Me.MenuItem19.Text = "-"
		'
		'MenuVToolBar
		'
		Me.MenuVToolBar.Checked = True
		Me.MenuVToolBar.Index = 17
		Me.MenuVToolBar.Text = "&Toolbar"
		'
		'MenuVAnnoToolBar
		'
		Me.MenuVAnnoToolBar.Checked = True
		Me.MenuVAnnoToolBar.Index = 18
		Me.MenuVAnnoToolBar.Text = "&Annotation Toolbar"
		'
		'MenuView
		'
		Me.MenuView.Index = 3
		Me.MenuView.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuVToolBar1, Me.MenuVAnnoToolBar1})
		Me.MenuView.Text = "&View"
		'
		'MenuVToolBar1
		'
		Me.MenuVToolBar1.Checked = True
		Me.MenuVToolBar1.Index = 0
		Me.MenuVToolBar1.Text = "&Toolbar"
		'
		'MenuVAnnoToolBar1
		'
		Me.MenuVAnnoToolBar1.Checked = True
		Me.MenuVAnnoToolBar1.Index = 1
		Me.MenuVAnnoToolBar1.Text = "&Annotation Toolbar"
		'
		'MenuImage
		'
		Me.MenuImage.Index = 4
		Me.MenuImage.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuIFlip, Me.MenuIInvert, Me.MenuIRotate})
		Me.MenuImage.Text = "&Image"
		'
		'MenuIFlip
		'
		Me.MenuIFlip.Index = 0
		Me.MenuIFlip.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuIFHoriz, Me.MenuIFVert})
		Me.MenuIFlip.Text = "&Flip"
		'
		'MenuIFHoriz
		'
		Me.MenuIFHoriz.Index = 0
		Me.MenuIFHoriz.Text = "&Horizontal"
		'
		'MenuIFVert
		'
		Me.MenuIFVert.Index = 1
		Me.MenuIFVert.Text = "&Vertical"
		'
		'MenuIInvert
		'
		Me.MenuIInvert.Index = 1
		Me.MenuIInvert.Text = "&Invert"
		'
		'MenuIRotate
		'
		Me.MenuIRotate.Index = 2
		Me.MenuIRotate.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuIR90, Me.MenuIR180, Me.MenuIR270})
		Me.MenuIRotate.Text = "&Rotate"
		'
		'MenuIR90
		'
		Me.MenuIR90.Index = 0
		Me.MenuIR90.Text = "&90"
		'
		'MenuIR180
		'
		Me.MenuIR180.Index = 1
		Me.MenuIR180.Text = "&180"
		'
		'MenuIR270
		'
		Me.MenuIR270.Index = 2
		Me.MenuIR270.Text = "&270"
		'
		'MenuAnnotation
		'
		Me.MenuAnnotation.Index = 5
		Me.MenuAnnotation.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuAUserMode, Me.MenuAEdit, Me.MenuAobjects, Me.MenuARotate, Me.MenuAColor, Me.MenuALineWidth, Me.MenuALineType, Me.MenuATextAlignment, Me.MenuAFont, Me.MenuAChangeNoteTextColor, Me.MenuALayer, Me.MenuASave, Me.MenuASaveSel, Me.MenuALoad, Me.MenuABurn, Me.MenuItem1, Me.MenuACustomMenu})
		Me.MenuAnnotation.Text = "&Annotation"
		'
		'MenuAUserMode
		'
		Me.MenuAUserMode.Index = 0
		Me.MenuAUserMode.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuAUDesign, Me.MenuAURun})
		Me.MenuAUserMode.Text = "&User Mode"
		'
		'MenuAUDesign
		'
		Me.MenuAUDesign.Index = 0
		Me.MenuAUDesign.Text = "&Design Mode"
		'
		'MenuAURun
		'
		Me.MenuAURun.Index = 1
		Me.MenuAURun.Text = "&Run Mode"
		'
		'MenuAEdit
		'
		Me.MenuAEdit.Index = 1
		Me.MenuAEdit.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuAECopy, Me.MenuAEPaste, Me.MenuAECut})
		Me.MenuAEdit.Text = "&Edit"
		'
		'MenuAECopy
		'
		Me.MenuAECopy.Index = 0
		Me.MenuAECopy.Text = "&Copy To Clipboard"
		'
		'MenuAEPaste
		'
		Me.MenuAEPaste.Index = 1
		Me.MenuAEPaste.Text = "&Paste From Clipboard"
		'
		'MenuAECut
		'
		Me.MenuAECut.Index = 2
		Me.MenuAECut.Text = "Cu&t To Clipboard"
		'
		'MenuAobjects
		'
		Me.MenuAobjects.Index = 2
		Me.MenuAobjects.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuAOSelect, Me.MenuAODeselect, Me.MenuAOWhiteout, Me.MenuAOHighlight, Me.MenuAONote, Me.MenuAOLine, Me.MenuAORect, Me.MenuAORoundedrect, Me.MenuAOEllipse, Me.MenuAOText, Me.MenuAOFreehand, Me.MenuAOMetaFile, Me.MenuAOStamp, Me.MenuAORubberStamp, Me.MenuAOVoice})
		Me.MenuAobjects.Text = "&Objects"
		'
		'MenuAOSelect
		'
		Me.MenuAOSelect.Checked = True
		Me.MenuAOSelect.Index = 0
		Me.MenuAOSelect.Text = "&Select"
		'
		'MenuAODeselect
		'
		Me.MenuAODeselect.Index = 1
		Me.MenuAODeselect.Text = "&Deselect"
		'
		'MenuAOWhiteout
		'
		Me.MenuAOWhiteout.Index = 2
		Me.MenuAOWhiteout.Text = "&White Out"
		'
		'MenuAOHighlight
		'
		Me.MenuAOHighlight.Index = 3
		Me.MenuAOHighlight.Text = "&Highlight"
		'
		'MenuAONote
		'
		Me.MenuAONote.Index = 4
		Me.MenuAONote.Text = "&Note"
		'
		'MenuAOLine
		'
		Me.MenuAOLine.Index = 5
		Me.MenuAOLine.Text = "&Line"
		'
		'MenuAORect
		'
		Me.MenuAORect.Index = 6
		Me.MenuAORect.Text = "&Rectangle"
		'
		'MenuAORoundedrect
		'
		Me.MenuAORoundedrect.Index = 7
		Me.MenuAORoundedrect.Text = "R&ounded Rectangle"
		'
		'MenuAOEllipse
		'
		Me.MenuAOEllipse.Index = 8
		Me.MenuAOEllipse.Text = "&Ellipse"
		'
		'MenuAOText
		'
		Me.MenuAOText.Index = 9
		Me.MenuAOText.Text = "&Text"
		'
		'MenuAOFreehand
		'
		Me.MenuAOFreehand.Index = 10
		Me.MenuAOFreehand.Text = "&Freehand"
		'
		'MenuAOMetaFile
		'
		Me.MenuAOMetaFile.Index = 11
		Me.MenuAOMetaFile.Text = "&Metafile"
		'
		'MenuAOStamp
		'
		Me.MenuAOStamp.Index = 12
		Me.MenuAOStamp.Text = "Stam&p"
		'
		'MenuAORubberStamp
		'
		Me.MenuAORubberStamp.Index = 13
		Me.MenuAORubberStamp.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuRApproved, Me.MenuRAssigned, Me.MenuRChecked, Me.MenuRClient, Me.MenuRConfidential, Me.MenuRCopy, Me.MenuRDraft, Me.MenuRExtended, Me.MenuRFax, Me.MenuRFaxed, Me.MenuRImportant, Me.MenuRInvoice, Me.MenuRNotice, Me.MenuROfficial, Me.MenuROnfile, Me.MenuRPaid, Me.MenuRPassed, Me.MenuRPending, Me.MenuRProcessed, Me.MenuRReceived, Me.MenuRRejected, Me.MenuRRelease, Me.MenuRSecret, Me.MenuRSent, Me.MenuRShipped, Me.MenuRTopSecret, Me.MenuRUrgent, Me.MenuRVoid})
		Me.MenuAORubberStamp.Text = "R&ubber Stamp"
		'
		'MenuRApproved
		'
		Me.MenuRApproved.Index = 0
		Me.MenuRApproved.Text = "Approved"
		'
		'MenuRAssigned
		'
		Me.MenuRAssigned.Index = 1
		Me.MenuRAssigned.Text = "Assigned"
		'
		'MenuRChecked
		'
		Me.MenuRChecked.Index = 2
		Me.MenuRChecked.Text = "Checked"
		'
		'MenuRClient
		'
		Me.MenuRClient.Index = 3
		Me.MenuRClient.Text = "Client Attorney privilege"
		'
		'MenuRConfidential
		'
		Me.MenuRConfidential.Index = 4
		Me.MenuRConfidential.Text = "Confidential"
		'
		'MenuRCopy
		'
		Me.MenuRCopy.Index = 5
		Me.MenuRCopy.Text = "Copy"
		'
		'MenuRDraft
		'
		Me.MenuRDraft.Index = 6
		Me.MenuRDraft.Text = "Draft"
		'
		'MenuRExtended
		'
		Me.MenuRExtended.Index = 7
		Me.MenuRExtended.Text = "Extended"
		'
		'MenuRFax
		'
		Me.MenuRFax.Index = 8
		Me.MenuRFax.Text = "Fax"
		'
		'MenuRFaxed
		'
		Me.MenuRFaxed.Index = 9
		Me.MenuRFaxed.Text = "Faxed"
		'
		'MenuRImportant
		'
		Me.MenuRImportant.Index = 10
		Me.MenuRImportant.Text = "Important"
		'
		'MenuRInvoice
		'
		Me.MenuRInvoice.Index = 11
		Me.MenuRInvoice.Text = "Invoice"
		'
		'MenuRNotice
		'
		Me.MenuRNotice.Index = 12
		Me.MenuRNotice.Text = "Notice"
		'
		'MenuROfficial
		'
		Me.MenuROfficial.Index = 13
		Me.MenuROfficial.Text = "Official"
		'
		'MenuROnfile
		'
		Me.MenuROnfile.Index = 14
		Me.MenuROnfile.Text = "On file"
		'
		'MenuRPaid
		'
		Me.MenuRPaid.Index = 15
		Me.MenuRPaid.Text = "Paid"
		'
		'MenuRPassed
		'
		Me.MenuRPassed.Index = 16
		Me.MenuRPassed.Text = "Passed"
		'
		'MenuRPending
		'
		Me.MenuRPending.Index = 17
		Me.MenuRPending.Text = "Pending"
		'
		'MenuRProcessed
		'
		Me.MenuRProcessed.Index = 18
		Me.MenuRProcessed.Text = "Processed"
		'
		'MenuRReceived
		'
		Me.MenuRReceived.Index = 19
		Me.MenuRReceived.Text = "Received"
		'
		'MenuRRejected
		'
		Me.MenuRRejected.Index = 20
		Me.MenuRRejected.Text = "Rejected"
		'
		'MenuRRelease
		'
		Me.MenuRRelease.Index = 21
		Me.MenuRRelease.Text = "Release"
		'
		'MenuRSecret
		'
		Me.MenuRSecret.Index = 22
		Me.MenuRSecret.Text = "Secret"
		'
		'MenuRSent
		'
		Me.MenuRSent.Index = 23
		Me.MenuRSent.Text = "Sent"
		'
		'MenuRShipped
		'
		Me.MenuRShipped.Index = 24
		Me.MenuRShipped.Text = "Shipped"
		'
		'MenuRTopSecret
		'
		Me.MenuRTopSecret.Index = 25
		Me.MenuRTopSecret.Text = "Top Secret"
		'
		'MenuRUrgent
		'
		Me.MenuRUrgent.Index = 26
		Me.MenuRUrgent.Text = "Urgent"
		'
		'MenuRVoid
		'
		Me.MenuRVoid.Index = 27
		Me.MenuRVoid.Text = "Void"
		'
		'MenuAOVoice
		'
		Me.MenuAOVoice.Index = 14
		Me.MenuAOVoice.Text = "&Voice"
		'
		'MenuARotate
		'
		Me.MenuARotate.Index = 3
		Me.MenuARotate.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuAR90, Me.MenuAR180, Me.MenuAR270})
		Me.MenuARotate.Text = "&Rotate Selected Object"
		'
		'MenuAR90
		'
		Me.MenuAR90.Index = 0
		Me.MenuAR90.Text = "90"
		'
		'MenuAR180
		'
		Me.MenuAR180.Index = 1
		Me.MenuAR180.Text = "180"
		'
		'MenuAR270
		'
		Me.MenuAR270.Index = 2
		Me.MenuAR270.Text = "270"
		'
		'MenuAColor
		'
		Me.MenuAColor.Enabled = False
		Me.MenuAColor.Index = 4
		Me.MenuAColor.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuALBlack, Me.MenuALDarkGray, Me.MenuALLightGray, Me.MenuALRed, Me.MenuALPurple, Me.MenuALBlue, Me.MenuALCyan, Me.MenuALGreen, Me.MenuALYellow, Me.MenuALWhite, Me.MenuACCustomize})
		Me.MenuAColor.Text = "&Color"
		'
		'MenuALBlack
		'
		Me.MenuALBlack.Index = 0
		Me.MenuALBlack.Text = "&Black"
		'
		'MenuALDarkGray
		'
		Me.MenuALDarkGray.Index = 1
		Me.MenuALDarkGray.Text = "&Dark Gray"
		'
		'MenuALLightGray
		'
		Me.MenuALLightGray.Index = 2
		Me.MenuALLightGray.Text = "&Light Gray"
		'
		'MenuALRed
		'
		Me.MenuALRed.Checked = True
		Me.MenuALRed.Index = 3
		Me.MenuALRed.Text = "&Red"
		'
		'MenuALPurple
		'
		Me.MenuALPurple.Index = 4
		Me.MenuALPurple.Text = "&Purple"
		'
		'MenuALBlue
		'
		Me.MenuALBlue.Index = 5
		Me.MenuALBlue.Text = "Bl&ue"
		'
		'MenuALCyan
		'
		Me.MenuALCyan.Index = 6
		Me.MenuALCyan.Text = "&Cyan"
		'
		'MenuALGreen
		'
		Me.MenuALGreen.Index = 7
		Me.MenuALGreen.Text = "&Green"
		'
		'MenuALYellow
		'
		Me.MenuALYellow.Index = 8
		Me.MenuALYellow.Text = "&Yellow"
		'
		'MenuALWhite
		'
		Me.MenuALWhite.Index = 9
		Me.MenuALWhite.Text = "&White"
		'
		'MenuACCustomize
		'
		Me.MenuACCustomize.Index = 10
		Me.MenuACCustomize.Text = "Custo&mize..."
		'
		'MenuALineWidth
		'
		Me.MenuALineWidth.Enabled = False
		Me.MenuALineWidth.Index = 5
		Me.MenuALineWidth.Text = "&Line Width"
		'
		'MenuALineType
		'
		Me.MenuALineType.Enabled = False
		Me.MenuALineType.Index = 6
		Me.MenuALineType.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuALLine, Me.MenuALArrow, Me.MenuALFilledArrow, Me.MenuALDoubleArrow, Me.MenuALDoubleFilledArrow})
		Me.MenuALineType.Text = "Line &Type"
		'
		'MenuALLine
		'
		Me.MenuALLine.Checked = True
		Me.MenuALLine.Index = 0
		Me.MenuALLine.Text = "Line"
		'
		'MenuALArrow
		'
		Me.MenuALArrow.Index = 1
		Me.MenuALArrow.Text = "Arrow"
		'
		'MenuALFilledArrow
		'
		Me.MenuALFilledArrow.Index = 2
		Me.MenuALFilledArrow.Text = "Filled Arrow"
		'
		'MenuALDoubleArrow
		'
		Me.MenuALDoubleArrow.Index = 3
		Me.MenuALDoubleArrow.Text = "Double Arrow"
		'
		'MenuALDoubleFilledArrow
		'
		Me.MenuALDoubleFilledArrow.Index = 4
		Me.MenuALDoubleFilledArrow.Text = "Double Filled Arrow"
		'
		'MenuATextAlignment
		'
		Me.MenuATextAlignment.Index = 7
		Me.MenuATextAlignment.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuATCenter, Me.MenuATCenterVer, Me.MenuATLeft, Me.MenuATRight, Me.MenuATTop, Me.MenuATBottom})
		Me.MenuATextAlignment.Text = "&Text Alignment"
		'
		'MenuATCenter
		'
		Me.MenuATCenter.Index = 0
		Me.MenuATCenter.Text = "Center &Horizontally"
		'
		'MenuATCenterVer
		'
		Me.MenuATCenterVer.Index = 1
		Me.MenuATCenterVer.Text = "Center &Vertically"
		'
		'MenuATLeft
		'
		Me.MenuATLeft.Index = 2
		Me.MenuATLeft.Text = "&Left"
		'
		'MenuATRight
		'
		Me.MenuATRight.Index = 3
		Me.MenuATRight.Text = "&Right"
		'
		'MenuATTop
		'
		Me.MenuATTop.Index = 4
		Me.MenuATTop.Text = "&Top"
		'
		'MenuATBottom
		'
		Me.MenuATBottom.Index = 5
		Me.MenuATBottom.Text = "&Bottom"
		'
		'MenuAFont
		'
		Me.MenuAFont.Index = 8
		Me.MenuAFont.Text = "&Font"
		'
		'MenuAChangeNoteTextColor
		'
		Me.MenuAChangeNoteTextColor.Index = 9
		Me.MenuAChangeNoteTextColor.Text = "Change &Note Text Color"
		'
		'MenuALayer
		'
		Me.MenuALayer.Index = 10
		Me.MenuALayer.Text = "L&ayer..."
		'
		'MenuASave
		'
		Me.MenuASave.Index = 11
		Me.MenuASave.Text = "&Save Annotation"
		'
		'MenuASaveSel
		'
		Me.MenuASaveSel.Index = 12
		Me.MenuASaveSel.Text = "Sa&ve Selected Annotation"
		'
		'MenuALoad
		'
		Me.MenuALoad.Index = 13
		Me.MenuALoad.Text = "Loa&d Annotation"
		'
		'MenuABurn
		'
		Me.MenuABurn.Index = 14
		Me.MenuABurn.Text = "&Burn in objects"
		'
		'MenuItem1
		'
		Me.MenuItem1.Index = 15
		Me.MenuItem1.Text = "-"
		'
		'MenuACustomMenu
		'
		Me.MenuACustomMenu.Index = 16
		Me.MenuACustomMenu.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.menuACreateCustomMenu, Me.menuAModifyCustomMenu, Me.menuADeleteCustomMenu})
		Me.MenuACustomMenu.Text = "Custom Pop-up Menu"
		'
		'menuACreateCustomMenu
		'
		Me.menuACreateCustomMenu.Index = 0
		Me.menuACreateCustomMenu.Text = "&Create Custom Pop-up Menu"
		'
		'menuAModifyCustomMenu
		'
		Me.menuAModifyCustomMenu.Index = 1
		Me.menuAModifyCustomMenu.Text = "&Modify Custom Pop-up Menu"
		'
		'menuADeleteCustomMenu
		'
		Me.menuADeleteCustomMenu.Index = 2
		Me.menuADeleteCustomMenu.Text = "&Delete Custom Pop-up Menu"
		'
		'MenuWindow
		'
		Me.MenuWindow.Index = 6
		Me.MenuWindow.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuCascade, Me.MenuTile})
		Me.MenuWindow.Text = "&Window"
		'
		'MenuCascade
		'
		Me.MenuCascade.Index = 0
		Me.MenuCascade.Text = "&Cascade"
		'
		'MenuTile
		'
		Me.MenuTile.Index = 1
		Me.MenuTile.Text = "&Tile"
		'
		'MenuHelp
		'
		Me.MenuHelp.Index = 7
		Me.MenuHelp.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuOnlineHelp, Me.MenuAbout})
		Me.MenuHelp.Text = "&Help"
		'
		'MenuOnlineHelp
		'
		Me.MenuOnlineHelp.Index = 0
		Me.MenuOnlineHelp.Text = "&Online Help"
		'
		'MenuAbout
		'
		Me.MenuAbout.Index = 1
		Me.MenuAbout.Text = "&About"
		'
		'ImageList
		'
		Me.ImageList.ImageStream = CType(resources.GetObject("ImageList.ImageStream"), System.Windows.Forms.ImageListStreamer)
		Me.ImageList.TransparentColor = System.Drawing.Color.Silver
		Me.ImageList.Images.SetKeyName(0, "")
		Me.ImageList.Images.SetKeyName(1, "")
		Me.ImageList.Images.SetKeyName(2, "")
		Me.ImageList.Images.SetKeyName(3, "")
		Me.ImageList.Images.SetKeyName(4, "")
		Me.ImageList.Images.SetKeyName(5, "")
		Me.ImageList.Images.SetKeyName(6, "")
		Me.ImageList.Images.SetKeyName(7, "")
		Me.ImageList.Images.SetKeyName(8, "")
		Me.ImageList.Images.SetKeyName(9, "")
		Me.ImageList.Images.SetKeyName(10, "")
		Me.ImageList.Images.SetKeyName(11, "")
		Me.ImageList.Images.SetKeyName(12, "")
		Me.ImageList.Images.SetKeyName(13, "")
		Me.ImageList.Images.SetKeyName(14, "")
		Me.ImageList.Images.SetKeyName(15, "")
		Me.ImageList.Images.SetKeyName(16, "")
		Me.ImageList.Images.SetKeyName(17, "")
		Me.ImageList.Images.SetKeyName(18, "")
		Me.ImageList.Images.SetKeyName(19, "")
		Me.ImageList.Images.SetKeyName(20, "")
		Me.ImageList.Images.SetKeyName(21, "")
		Me.ImageList.Images.SetKeyName(22, "")
		Me.ImageList.Images.SetKeyName(23, "")
		Me.ImageList.Images.SetKeyName(24, "")
		'
		'ToolBar
		'
		Me.ToolBar.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.openButton, Me.saveButton, Me.printButton, Me.Sep1, Me.ShowNormalButton, Me.ShowDPIButton, Me.ShowWidthButton, Me.ShowWindowButton, Me.ShowCenterButton, Me.Sep2, Me.ZoomInButton, Me.ZoomoutButton, Me.ZoomButton, Me.MagnifyButton, Me.Sep3, Me.PageNextButton, Me.PagePrevButton, Me.Sep4, Me.Rotate270Button, Me.Rotate90Button, Me.FlipHorButton, Me.FlipVertButton, Me.InvertButton, Me.Sep5, Me.DimensionButton, Me.AboutButton, Me.Sep7, Me.ExitButton})
		Me.ToolBar.DropDownArrows = True
		Me.ToolBar.ImageList = Me.ImageList
		Me.ToolBar.Location = New System.Drawing.Point(0, 0)
		Me.ToolBar.Name = "ToolBar"
		Me.ToolBar.ShowToolTips = True
		Me.ToolBar.Size = New System.Drawing.Size(656, 28)
		Me.ToolBar.TabIndex = 1
		'
		'openButton
		'
		Me.openButton.ImageIndex = 11
		Me.openButton.Name = "openButton"
		Me.openButton.ToolTipText = "Open Image"
		'
		'saveButton
		'
		Me.saveButton.ImageIndex = 16
		Me.saveButton.Name = "saveButton"
		Me.saveButton.ToolTipText = "Save Image"
		'
		'printButton
		'
		Me.printButton.ImageIndex = 13
		Me.printButton.Name = "printButton"
		Me.printButton.ToolTipText = "Print"
		'
		'Sep1
		'
		Me.Sep1.Name = "Sep1"
		Me.Sep1.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
		'
		'ShowNormalButton
		'
		Me.ShowNormalButton.ImageIndex = 19
		Me.ShowNormalButton.Name = "ShowNormalButton"
		Me.ShowNormalButton.Style = System.Windows.Forms.ToolBarButtonStyle.ToggleButton
		Me.ShowNormalButton.ToolTipText = "Pixel to Pixel View"
		'
		'ShowDPIButton
		'
		Me.ShowDPIButton.ImageIndex = 18
		Me.ShowDPIButton.Name = "ShowDPIButton"
		Me.ShowDPIButton.Style = System.Windows.Forms.ToolBarButtonStyle.ToggleButton
		Me.ShowDPIButton.ToolTipText = "Scale the Image to DPI"
		'
		'ShowWidthButton
		'
		Me.ShowWidthButton.ImageIndex = 20
		Me.ShowWidthButton.Name = "ShowWidthButton"
		Me.ShowWidthButton.Style = System.Windows.Forms.ToolBarButtonStyle.ToggleButton
		Me.ShowWidthButton.ToolTipText = "Fit the Image to Width"
		'
		'ShowWindowButton
		'
		Me.ShowWindowButton.ImageIndex = 21
		Me.ShowWindowButton.Name = "ShowWindowButton"
		Me.ShowWindowButton.Style = System.Windows.Forms.ToolBarButtonStyle.ToggleButton
		Me.ShowWindowButton.ToolTipText = "Show Image to Fit to th Window Proportionally"
		'
		'ShowCenterButton
		'
		Me.ShowCenterButton.ImageIndex = 17
		Me.ShowCenterButton.Name = "ShowCenterButton"
		Me.ShowCenterButton.Style = System.Windows.Forms.ToolBarButtonStyle.ToggleButton
		Me.ShowCenterButton.ToolTipText = "Show Image on Center of the Window"
		'
		'Sep2
		'
		Me.Sep2.Name = "Sep2"
		Me.Sep2.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
		'
		'ZoomInButton
		'
		Me.ZoomInButton.ImageIndex = 23
		Me.ZoomInButton.Name = "ZoomInButton"
		Me.ZoomInButton.ToolTipText = "Increase Image Size"
		'
		'ZoomoutButton
		'
		Me.ZoomoutButton.ImageIndex = 24
		Me.ZoomoutButton.Name = "ZoomoutButton"
		Me.ZoomoutButton.ToolTipText = "Decrease Image Size"
		'
		'ZoomButton
		'
		Me.ZoomButton.ImageIndex = 22
		Me.ZoomButton.Name = "ZoomButton"
		Me.ZoomButton.Style = System.Windows.Forms.ToolBarButtonStyle.ToggleButton
		Me.ZoomButton.ToolTipText = "Toogle Zoom Mode"
		'
		'MagnifyButton
		'
		Me.MagnifyButton.ImageIndex = 9
		Me.MagnifyButton.Name = "MagnifyButton"
		Me.MagnifyButton.Style = System.Windows.Forms.ToolBarButtonStyle.ToggleButton
		Me.MagnifyButton.ToolTipText = "show/Hide Magnify Glass"
		'
		'Sep3
		'
		Me.Sep3.Name = "Sep3"
		Me.Sep3.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
		'
		'PageNextButton
		'
		Me.PageNextButton.ImageIndex = 10
		Me.PageNextButton.Name = "PageNextButton"
		Me.PageNextButton.ToolTipText = "View Next Image"
		'
		'PagePrevButton
		'
		Me.PagePrevButton.ImageIndex = 12
		Me.PagePrevButton.Name = "PagePrevButton"
		Me.PagePrevButton.ToolTipText = "View Previous Image"
		'
		'Sep4
		'
		Me.Sep4.Name = "Sep4"
		Me.Sep4.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
		'
		'Rotate90Button
		'
		Me.Rotate90Button.ImageIndex = 14
		Me.Rotate90Button.Name = "Rotate90Button"
		Me.Rotate90Button.ToolTipText = "Rotate Image by 90 Degree"
		'
		'Rotate270Button
		'
		Me.Rotate270Button.ImageIndex = 15
		Me.Rotate270Button.Name = "Rotate270Button"
		Me.Rotate270Button.ToolTipText = "Rotate Image by 270 Degree"
		'
		'FlipHorButton
		'
		Me.FlipHorButton.ImageIndex = 6
		Me.FlipHorButton.Name = "FlipHorButton"
		Me.FlipHorButton.ToolTipText = "Flip Image Horizontally"
		'
		'FlipVertButton
		'
		Me.FlipVertButton.ImageIndex = 5
		Me.FlipVertButton.Name = "FlipVertButton"
		Me.FlipVertButton.ToolTipText = "Flip Image Vertically"
		'
		'InvertButton
		'
		Me.InvertButton.ImageIndex = 8
		Me.InvertButton.Name = "InvertButton"
		Me.InvertButton.ToolTipText = "Invert Image Bit by Bit"
		'
		'Sep5
		'
		Me.Sep5.Name = "Sep5"
		Me.Sep5.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
		'
		'DimensionButton
		'
		Me.DimensionButton.ImageIndex = 3
		Me.DimensionButton.Name = "DimensionButton"
		Me.DimensionButton.ToolTipText = "View Color, Dimension and Resolution Information About the Current Image"
		'
		'AboutButton
		'
		Me.AboutButton.ImageIndex = 0
		Me.AboutButton.Name = "AboutButton"
		Me.AboutButton.ToolTipText = "About"
		'
		'Sep7
		'
		Me.Sep7.Name = "Sep7"
		Me.Sep7.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
		'
		'ExitButton
		'
		Me.ExitButton.ImageIndex = 4
		Me.ExitButton.Name = "ExitButton"
		Me.ExitButton.ToolTipText = "Quit the Application"
		'
		'AnnoImageList
		'
		Me.AnnoImageList.ImageStream = CType(resources.GetObject("AnnoImageList.ImageStream"), System.Windows.Forms.ImageListStreamer)
		Me.AnnoImageList.TransparentColor = System.Drawing.Color.Silver
		Me.AnnoImageList.Images.SetKeyName(0, "")
		Me.AnnoImageList.Images.SetKeyName(1, "")
		Me.AnnoImageList.Images.SetKeyName(2, "")
		Me.AnnoImageList.Images.SetKeyName(3, "")
		Me.AnnoImageList.Images.SetKeyName(4, "")
		Me.AnnoImageList.Images.SetKeyName(5, "")
		Me.AnnoImageList.Images.SetKeyName(6, "")
		Me.AnnoImageList.Images.SetKeyName(7, "")
		Me.AnnoImageList.Images.SetKeyName(8, "")
		Me.AnnoImageList.Images.SetKeyName(9, "")
		Me.AnnoImageList.Images.SetKeyName(10, "")
		Me.AnnoImageList.Images.SetKeyName(11, "")
		Me.AnnoImageList.Images.SetKeyName(12, "")
		Me.AnnoImageList.Images.SetKeyName(13, "")
		Me.AnnoImageList.Images.SetKeyName(14, "")
		Me.AnnoImageList.Images.SetKeyName(15, "")
		Me.AnnoImageList.Images.SetKeyName(16, "")
		Me.AnnoImageList.Images.SetKeyName(17, "")
		Me.AnnoImageList.Images.SetKeyName(18, "")
		Me.AnnoImageList.Images.SetKeyName(19, "")
		Me.AnnoImageList.Images.SetKeyName(20, "ALightGray.bmp")
		Me.AnnoImageList.Images.SetKeyName(21, "")
		Me.AnnoImageList.Images.SetKeyName(22, "")
		Me.AnnoImageList.Images.SetKeyName(23, "")
		Me.AnnoImageList.Images.SetKeyName(24, "")
		Me.AnnoImageList.Images.SetKeyName(25, "")
		Me.AnnoImageList.Images.SetKeyName(26, "")
		Me.AnnoImageList.Images.SetKeyName(27, "")
		'
		'AnnoToolBar
		'
		Me.AnnoToolBar.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.ASep1, Me.ASelectButton, Me.AEllipseButton, Me.AHighlightButton, Me.ALineButton, Me.ANoteButton, Me.AFontButton, Me.ARectButton, Me.ARoundRectButton, Me.ATextButton, Me.AFreehandButton, Me.AStampButton, Me.AWhiteoutButton, Me.AMetaButton, Me.AVoiceButton, Me.ASep2, Me.ALoadButton, Me.ASaveButton, Me.ABurnButton, Me.ASep3, Me.ABlackButton, Me.ADarkGrayButton, Me.ALightGrayButton, Me.AGreenButton, Me.APurpleButton, Me.ABlueButton, Me.ACyanButton, Me.AYellowButton, Me.ARedButton, Me.AWhiteButton})
		Me.AnnoToolBar.DropDownArrows = True
		Me.AnnoToolBar.ImageList = Me.AnnoImageList
		Me.AnnoToolBar.Location = New System.Drawing.Point(0, 28)
		Me.AnnoToolBar.Name = "AnnoToolBar"
		Me.AnnoToolBar.ShowToolTips = True
		Me.AnnoToolBar.Size = New System.Drawing.Size(656, 78)
		Me.AnnoToolBar.TabIndex = 5
		'
		'ASep1
		'
		Me.ASep1.Name = "ASep1"
		Me.ASep1.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
		'
		'ASelectButton
		'
		Me.ASelectButton.ImageIndex = 11
		Me.ASelectButton.Name = "ASelectButton"
		Me.ASelectButton.Style = System.Windows.Forms.ToolBarButtonStyle.ToggleButton
		Me.ASelectButton.ToolTipText = "Select"
		'
		'AEllipseButton
		'
		Me.AEllipseButton.ImageIndex = 1
		Me.AEllipseButton.Name = "AEllipseButton"
		Me.AEllipseButton.Style = System.Windows.Forms.ToolBarButtonStyle.ToggleButton
		Me.AEllipseButton.ToolTipText = "Ellipse"
		'
		'AHighlightButton
		'
		Me.AHighlightButton.ImageIndex = 3
		Me.AHighlightButton.Name = "AHighlightButton"
		Me.AHighlightButton.Style = System.Windows.Forms.ToolBarButtonStyle.ToggleButton
		Me.AHighlightButton.ToolTipText = "Highlight"
		'
		'ALineButton
		'
		Me.ALineButton.ImageIndex = 4
		Me.ALineButton.Name = "ALineButton"
		Me.ALineButton.Style = System.Windows.Forms.ToolBarButtonStyle.ToggleButton
		Me.ALineButton.ToolTipText = "Line"
		'
		'ANoteButton
		'
		Me.ANoteButton.ImageIndex = 7
		Me.ANoteButton.Name = "ANoteButton"
		Me.ANoteButton.Style = System.Windows.Forms.ToolBarButtonStyle.ToggleButton
		Me.ANoteButton.ToolTipText = "Note"
		'
		'AFontButton
		'
		Me.AFontButton.ImageIndex = 26
		Me.AFontButton.Name = "AFontButton"
		'
		'ARectButton
		'
		Me.ARectButton.ImageIndex = 8
		Me.ARectButton.Name = "ARectButton"
		Me.ARectButton.Style = System.Windows.Forms.ToolBarButtonStyle.ToggleButton
		Me.ARectButton.ToolTipText = "Rectangle"
		'
		'ARoundRectButton
		'
		Me.ARoundRectButton.ImageIndex = 9
		Me.ARoundRectButton.Name = "ARoundRectButton"
		Me.ARoundRectButton.Style = System.Windows.Forms.ToolBarButtonStyle.ToggleButton
		Me.ARoundRectButton.ToolTipText = "Rounded Rectangle"
		'
		'ATextButton
		'
		Me.ATextButton.ImageIndex = 13
		Me.ATextButton.Name = "ATextButton"
		Me.ATextButton.Style = System.Windows.Forms.ToolBarButtonStyle.ToggleButton
		Me.ATextButton.ToolTipText = "Text"
		'
		'AFreehandButton
		'
		Me.AFreehandButton.ImageIndex = 25
		Me.AFreehandButton.Name = "AFreehandButton"
		Me.AFreehandButton.Style = System.Windows.Forms.ToolBarButtonStyle.ToggleButton
		Me.AFreehandButton.ToolTipText = "Freehand"
		'
		'AStampButton
		'
		Me.AStampButton.ImageIndex = 12
		Me.AStampButton.Name = "AStampButton"
		Me.AStampButton.ToolTipText = "Stamp"
		'
		'AWhiteoutButton
		'
		Me.AWhiteoutButton.ImageIndex = 14
		Me.AWhiteoutButton.Name = "AWhiteoutButton"
		Me.AWhiteoutButton.Style = System.Windows.Forms.ToolBarButtonStyle.ToggleButton
		Me.AWhiteoutButton.ToolTipText = "Whiteout"
		'
		'AMetaButton
		'
		Me.AMetaButton.ImageIndex = 6
		Me.AMetaButton.Name = "AMetaButton"
		Me.AMetaButton.Style = System.Windows.Forms.ToolBarButtonStyle.ToggleButton
		Me.AMetaButton.ToolTipText = "Metafile"
		'
		'AVoiceButton
		'
		Me.AVoiceButton.ImageIndex = 27
		Me.AVoiceButton.Name = "AVoiceButton"
		Me.AVoiceButton.Style = System.Windows.Forms.ToolBarButtonStyle.ToggleButton
		Me.AVoiceButton.ToolTipText = "Voice Object"
		'
		'ASep2
		'
		Me.ASep2.Name = "ASep2"
		Me.ASep2.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
		'
		'ALoadButton
		'
		Me.ALoadButton.ImageIndex = 5
		Me.ALoadButton.Name = "ALoadButton"
		Me.ALoadButton.ToolTipText = "Load Annotation"
		'
		'ASaveButton
		'
		Me.ASaveButton.ImageIndex = 10
		Me.ASaveButton.Name = "ASaveButton"
		Me.ASaveButton.ToolTipText = "Save Annotation"
		'
		'ABurnButton
		'
		Me.ABurnButton.ImageIndex = 0
		Me.ABurnButton.Name = "ABurnButton"
		Me.ABurnButton.ToolTipText = "Burn in Objects"
		'
		'ASep3
		'
		Me.ASep3.Name = "ASep3"
		Me.ASep3.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
		'
		'ABlackButton
		'
		Me.ABlackButton.ImageIndex = 15
		Me.ABlackButton.Name = "ABlackButton"
		Me.ABlackButton.Style = System.Windows.Forms.ToolBarButtonStyle.ToggleButton
		Me.ABlackButton.ToolTipText = "Black"
		'
		'ADarkGrayButton
		'
		Me.ADarkGrayButton.ImageIndex = 18
		Me.ADarkGrayButton.Name = "ADarkGrayButton"
		Me.ADarkGrayButton.Style = System.Windows.Forms.ToolBarButtonStyle.ToggleButton
		Me.ADarkGrayButton.ToolTipText = "Dark Gray"
		'
		'ALightGrayButton
		'
		Me.ALightGrayButton.ImageIndex = 20
		Me.ALightGrayButton.Name = "ALightGrayButton"
		Me.ALightGrayButton.Style = System.Windows.Forms.ToolBarButtonStyle.ToggleButton
		Me.ALightGrayButton.ToolTipText = "Light Gray"
		'
		'AGreenButton
		'
		Me.AGreenButton.ImageIndex = 19
		Me.AGreenButton.Name = "AGreenButton"
		Me.AGreenButton.Style = System.Windows.Forms.ToolBarButtonStyle.ToggleButton
		Me.AGreenButton.ToolTipText = "Green"
		'
		'APurpleButton
		'
		Me.APurpleButton.ImageIndex = 21
		Me.APurpleButton.Name = "APurpleButton"
		Me.APurpleButton.Style = System.Windows.Forms.ToolBarButtonStyle.ToggleButton
		Me.APurpleButton.ToolTipText = "Purple"
		'
		'ABlueButton
		'
		Me.ABlueButton.ImageIndex = 16
		Me.ABlueButton.Name = "ABlueButton"
		Me.ABlueButton.Style = System.Windows.Forms.ToolBarButtonStyle.ToggleButton
		Me.ABlueButton.ToolTipText = "Blue"
		'
		'ACyanButton
		'
		Me.ACyanButton.ImageIndex = 17
		Me.ACyanButton.Name = "ACyanButton"
		Me.ACyanButton.Style = System.Windows.Forms.ToolBarButtonStyle.ToggleButton
		Me.ACyanButton.ToolTipText = "Cyan"
		'
		'AYellowButton
		'
		Me.AYellowButton.ImageIndex = 24
		Me.AYellowButton.Name = "AYellowButton"
		Me.AYellowButton.Style = System.Windows.Forms.ToolBarButtonStyle.ToggleButton
		Me.AYellowButton.ToolTipText = "Yellow"
		'
		'ARedButton
		'
		Me.ARedButton.ImageIndex = 22
		Me.ARedButton.Name = "ARedButton"
		Me.ARedButton.Pushed = True
		Me.ARedButton.Style = System.Windows.Forms.ToolBarButtonStyle.ToggleButton
		Me.ARedButton.ToolTipText = "Red"
		'
		'AWhiteButton
		'
		Me.AWhiteButton.ImageIndex = 23
		Me.AWhiteButton.Name = "AWhiteButton"
		Me.AWhiteButton.Style = System.Windows.Forms.ToolBarButtonStyle.ToggleButton
		Me.AWhiteButton.ToolTipText = "White"
		'
		'Form1
		'
		Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
		Me.ClientSize = New System.Drawing.Size(656, 381)
		Me.Controls.Add(Me.AnnoToolBar)
		Me.Controls.Add(Me.ToolBar)
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.IsMdiContainer = True
		Me.Menu = Me.MainMenu1
		Me.Name = "Form1"
		Me.Text = "Annotation OCX VB.NET Sample"
		Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
End Class
