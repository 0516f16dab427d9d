Option Strict Off
Option Explicit On

Partial Public Class frm_Modul09
    Inherits System.Windows.Forms.Form
#Region "Windows-Designfeldvariablen"

#End Region

End Class
