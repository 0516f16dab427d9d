Imports System.Resources
Imports Microsoft.VisualBasic
Imports System.Drawing.Drawing2D
Imports Microsoft.Win32


Partial Public Class frm_Modul13_SOLLAVO
    Inherits System.Windows.Forms.Form

End Class
