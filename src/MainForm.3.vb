Imports Microsoft.Win32
Imports System.Drawing.Printing

Partial Public Class MainForm
    Inherits System.Windows.Forms.Form


#Region "コントロール"

#End Region


End Class
