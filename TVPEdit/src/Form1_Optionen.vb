Option Strict Off
Option Explicit On
Imports System.international
Imports System.Convert
Imports System.math
Imports Microsoft.win32
Imports System.Drawing.Drawing2D
Partial Public Class Form1
	Inherits System.Windows.Forms.Form
End Class
