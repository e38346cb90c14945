Imports Microsoft.Win32
Imports System.IO.Ports
Imports System.Security.Permissions
Imports System.Threading.Thread

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form은 Dispose를 재정의하여 구성 요소 목록을 정리합니다.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' components can be Nothing, so it is checked first; the base Dispose runs either way.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows Form 디자이너에 필요합니다.

    ''' <summary>
    ''' Created once, together with the form, before any operation shows it.
    ''' </summary>
    Private waitForm As frmWait = New frmWait()
    Dim isCreate As Boolean = True
    Dim mPort As UInt16 = 0

End Class
