' Routes clicks on the Button概要設定 button of the maincad form to 概要設定１.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports System
Imports System.Math

Partial Public Class maincad
	Inherits System.Windows.Forms.Form
	
	
	''' <summary>
	''' sender and e go unused, so each click makes the same argument-free call.
	''' </summary>
	Private Sub Button概要設定_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button概要設定.Click
        概要設定１()
		
	End Sub
End Class
