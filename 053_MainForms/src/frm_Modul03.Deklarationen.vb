Option Explicit On
Option Strict Off

Partial Public Class frm_Modul03
    Inherits System.Windows.Forms.Form


#Region " Deklarationen "

#End Region


End Class
