Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic

Partial Public Class MainForm
	Inherits System.Windows.Forms.Form
End Class
