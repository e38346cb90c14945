' Holds part of the main form: the designer's controls for choosing device kinds, rescanning, and
' editing, saving, loading and deleting an IP list; native entry points in ET60WF60dll.dll; and
' byte constants for decoding a device type. Each get function fills a caller-supplied DeviceInfo
' array and count for one device kind, and Ping_and_GetMacAdrs fills a single DeviceInfo. The
' constructor builds the controls, and Dispose releases what the designer put in components.
Option Strict Off
Option Explicit On

Imports System.Runtime.InteropServices
Imports System.Threading
Imports System.IO.Ports
Imports Microsoft.Win32
Imports System.Security.Permissions
Imports System.Threading.Thread

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    Public WithEvents ButtonRescan As System.Windows.Forms.Button
    Public WithEvents CheckBoxWF60 As System.Windows.Forms.CheckBox
    Public WithEvents CheckBoxET60 As System.Windows.Forms.CheckBox
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents Label11 As System.Windows.Forms.Label
    Public WithEvents btnSaveList As System.Windows.Forms.Button
    Public WithEvents btnLoadList As System.Windows.Forms.Button
    Public WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents btnDelAll As System.Windows.Forms.Button
    Public WithEvents btnDelOne As System.Windows.Forms.Button
    Public WithEvents lvIpList As System.Windows.Forms.ListView
    Public WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Public WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Public WithEvents Label12 As System.Windows.Forms.Label
    Public WithEvents Label13 As System.Windows.Forms.Label
    Public WithEvents CheckBoxEditWF60 As System.Windows.Forms.CheckBox
    Public WithEvents CheckBoxEditET60 As System.Windows.Forms.CheckBox
    Public WithEvents ButtonEditRescan As System.Windows.Forms.Button
    Public WithEvents ComboEditIp As System.Windows.Forms.ComboBox
    Public WithEvents Label15 As System.Windows.Forms.Label
    Public WithEvents Label14 As System.Windows.Forms.Label
    Public WithEvents CheckBoxWWA As System.Windows.Forms.CheckBox
    Public WithEvents CheckBoxEditWWA As System.Windows.Forms.CheckBox
    Public WithEvents ColumnHeader5 As System.Windows.Forms.ColumnHeader
    Public WithEvents ColumnHeader6 As System.Windows.Forms.ColumnHeader
    Public WithEvents ColumnHeader7 As System.Windows.Forms.ColumnHeader
    Public WithEvents ColumnHeader8 As System.Windows.Forms.ColumnHeader
    Public WithEvents CheckBoxET62 As System.Windows.Forms.CheckBox
    Public WithEvents CheckBoxEditET62 As System.Windows.Forms.CheckBox
    Public WithEvents CheckBoxWF62 As System.Windows.Forms.CheckBox
    Public WithEvents CheckBoxEditWF62 As System.Windows.Forms.CheckBox

    ' ET60/WF60型(LAN)
    ' 不特定IPとのbytearray変換
    Public Declare Function getWF60 Lib "ET60WF60dll.dll" (<[In](), Out()> wf60array() As DeviceInfo, ByRef count As Integer) As Integer

    Public Declare Function getWF62 Lib "ET60WF60dll.dll" (<[In](), Out()> et60array() As DeviceInfo, ByRef count As Integer) As Integer

    Public Declare Function getET60 Lib "ET60WF60dll.dll" (<[In](), Out()> et60array() As DeviceInfo, ByRef count As Integer) As Integer

    Public Declare Function getET62 Lib "ET60WF60dll.dll" (<[In](), Out()> et60array() As DeviceInfo, ByRef count As Integer) As Integer

    ' WWA型(WLAN)
    ' 不特定IPとのbytearray変換
    Public Declare Function getWWA Lib "ET60WF60dll.dll" (<[In](), Out()> wwaarray() As DeviceInfo, ByRef count As Integer) As Integer


    ' IPとMACアドレスを取得
    Public Declare Function Ping_and_GetMacAdrs Lib "ET60WF60dll.dll" (
            <[In](), Out()> ByRef devInfo As DeviceInfo) As Integer

    ''' <summary>
    ''' A type byte And this mask keeps the upper four bits. For example, &amp;H72 And &amp;HF0
    ''' gives &amp;H70, which equals typeWWA.
    ''' </summary>
    Public Const typeDevice_Mask As Byte = &HF0

    Public Const typeET60 As Byte = &H10
    Public Const typeET62 As Byte = &H20
    Public Const typeWF60 As Byte = &H30
    Public Const typeWF62 As Byte = &H40
    Public Const typeWWA As Byte = &H70

    ''' <summary>
    ''' A type byte And this mask keeps the two lowest bits. For example, &amp;H72 And &amp;H3 gives
    ''' &amp;H2, which equals typeMUSEN. Bits outside both masks do not affect either result.
    ''' </summary>
    Public Const typeLAN_Mask As Byte = &H3
    Public Const typeYUSEN As Byte = &H1
    Public Const typeMUSEN As Byte = &H2

    Public Const typeUnknown As Byte = &H0


    Private comsInSys() As String

    Dim rNode As TreeNode

    Private loadedCom As vCom

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form은 Dispose를 재정의하여 구성 요소 목록을 정리합니다.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Designer components are released only on an explicit dispose. A finalizer call skips
        ' them, because the components may already be finalized.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows Form 디자이너에 필요합니다.

    Private waitForm As frmWait = New frmWait()
    ''' <summary>
    ''' Starts True for every new form instance.
    ''' </summary>
    Dim isCreate As Boolean = True
    Dim mPort As UInt16 = 0

End Class
