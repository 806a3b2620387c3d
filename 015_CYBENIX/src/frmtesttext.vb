' On button click, reads a fixed text file whole and feeds its contents to OrderResults.
Option Strict On
Option Explicit On

Imports System.IO

Namespace CYBENIX
Public Class frmtesttext
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click


        Dim d5 As String = System.IO.File.ReadAllText("C:\123.txt")

        objMasterAPIConnection.OrderResults(d5, False, "0", "No")
    End Sub
End Class
End Namespace
