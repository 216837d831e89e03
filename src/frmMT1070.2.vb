Option Strict Off
Option Explicit On

Partial Public Class frmMT1070
    Inherits System.Windows.Forms.Form

#Region "デザイナー"
#End Region

End Class
