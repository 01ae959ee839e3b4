' Windows Form, split across partial class parts, that holds the state for the DATAlink screen:
' three buttons, a Process object, and fields for layout sizes, drag tracking, file names and
' times, folder entries and list selection. The constructor builds the form's controls, and
' Dispose releases the component container before the base form.
Imports System.Data.OleDb
Imports System.Runtime.InteropServices
Imports System.Drawing.Imaging

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class DATAlink
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Button物件戻る As System.Windows.Forms.Button
    Friend WithEvents Button物件削除 As System.Windows.Forms.Button
    Friend WithEvents Button物件名変更 As System.Windows.Forms.Button

    ''' <summary>
    ''' Created when the form is constructed, so a Process object is always there for its events to
    ''' be wired.
    ''' </summary>
    Private WithEvents objProcess As New Process
    Dim IsDragging As Boolean = False
    Private DiffPoint As Point
    Private DirListWidth As Integer
    Private ListViewWidth As Integer
    Private ListViewLeft As Integer
    Private FraWidth1 As Integer
    Private FraWidth2 As Integer
    Private FraWidth3 As Integer
    Private FraHeight1 As Integer
    Private FraHeight2 As Integer
    Private FraHeight3 As Integer
    Private FraHeight4 As Integer
    Private FraTop1 As Integer
    Private FraTop2 As Integer
    Private FraTop3 As Integer
    Private FraTop4 As Integer
    Private FraTop5 As Integer
    Private FraTop6 As Integer
    ''' <summary>
    ''' The upper bound of 1 gives two slots, because VB array bounds are inclusive.
    ''' </summary>
    Private ListViewW(1) As Integer
    Private defolt_drive As String
    ''' <summary>
    ''' No type is given, so this field is typed Object.
    ''' </summary>
    Private FILE_TIME
    Private FILE_TIME1 As String
    Private FILE_NAME1 As String
    Private FILE_NAME2 As String
    Private FILE_TIME3 As String
    Private FILE_NAME3 As String
    Private FILE_NAME4 As String

    Dim mouseDownPoint As System.Drawing.Point = System.Drawing.Point.Empty
    ''' <summary>
    ''' The bounds (19, 1) make a 20-by-2 table, with indices 0 to 19 and 0 to 1.
    ''' </summary>
    Dim KOJIFOLDA(19, 1) As String
    Dim CNAME As String
    Dim strTargetFileName As String    'ZDB用物件名
    Dim strTargetFileName2 As String    'ZDB用物件名

    Dim SaisyoChk As Boolean
    Dim MdoruSetteiChk As Boolean
    Dim DBidoChk As Boolean
    Dim DATAformChk As Boolean = False
    Dim WORKdrive2 As String
    Dim DATAsaisyoChk As Boolean = False
    Dim DIRsaisyoChk As Boolean = False
    Dim BGworkChk As Boolean = False
    Dim PindexSelected As Integer
    Dim PitemSelected As String

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' The container is disposed only on an explicit Dispose call, and only when it was
            ' created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Finally makes the base form release its resources even when disposing the container
            ' throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
