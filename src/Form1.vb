Imports System.Windows.Forms
Imports System.Runtime.InteropServices

Public Class MelroLiaRichTextBox
    Inherits RichTextBox
    <DllImport("kernel32.dll", EntryPoint:="LoadLibrary", CharSet:=CharSet.Auto)> _
    Public Shared Function LoadLibrary(ByVal lpFileName As String) As IntPtr
    End Function
    ' Under Mono a rich text box rebuilds its text when its window is made, which drops the formatting
    ' set while its page was still hidden; making the window at once keeps it.
    Public Sub New()
        CreateHandle()
    End Sub
    Protected Overrides ReadOnly Property CreateParams() As CreateParams
        Get
            Dim cp As CreateParams = MyBase.CreateParams
            ' Loading msftedit.dll registers the RICHEDIT50W window class; if loading fails, the
            ' base control's class and styles stay unchanged.
            If LoadLibrary("msftedit.dll") <> IntPtr.Zero Then
                cp.ExStyle = cp.ExStyle Or &H20
                cp.ClassName = "RICHEDIT50W"
            End If
            Return cp
        End Get
    End Property
End Class

Public Class Form1

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Me.Close()
    End Sub
End Class
