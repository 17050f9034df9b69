Option Strict Off
Option Explicit On

Partial Public Class Form1
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' Initialised before the constructor body runs; being Public, it can be changed after
	''' construction.
	''' </summary>
	Public UndoLevel As Short = 8

#Region "Windows Form Designer generated code "

	Public Sub New()
		MyBase.New()

		'This call is required by the Windows Form Designer.
		InitializeComponent()
		' Set before the calls below, so it is already True while they run.
		m_bLoaded = True
		documentCount = 0
		' These calls follow InitializeComponent, which creates the form's menus and controls.
		Call UpdateMenu()
		Call DisableAnno()
		Call DisableColorButtons()
		' Default annotation font is 8-point Arial with weight 0 and italic, underline and
		' strikethrough off.
		aFontName = "Arial"
		aFontSize = 8
		nWeight = 0
		aFontItalic = False
		aFontUnderline = False
		aFontStrikethru = False
	End Sub

	'Form overrides dispose to clean up the component list.
	Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
		' Components are released only on an explicit Dispose, not from the finalizer; the base
		' call below runs in both cases.
		If disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(disposing)
	End Sub
#End Region

    ''' <summary>
    ''' Field initializers, this one included, run inside New right after MyBase.New(), so Me
    ''' already refers to this form here.
    ''' </summary>
    Public parentWindow As Form1 = Me

End Class
