Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region " Private Global Variables "

#End Region

End Class
