Option Strict Off
Option Explicit On
Imports Microsoft.Win32

Partial Public Class MainForm
	Inherits System.Windows.Forms.Form

End Class
