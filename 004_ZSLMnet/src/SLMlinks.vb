' Declares the designer half of the SLMlinks form along with the fields it keeps across calls. The
' constructor builds the controls through InitializeComponent, and Dispose releases the component
' container before the base form.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class SLMlinks
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Private Reg1Moji As String
    Private Reg2Moji As String
    Private Reg3Moji As String
    Private PassM As String = "NDk1MTU1NTMzNQ=="
    Private PassS As String = "OTA2ODY2Nzg2OTg0"
    Private PassY As String = "NTI1NjUwNTQ1Nw=="
    Private PassWord As String
    Private Version As String
    Private KihonFolder As String
    ''' <summary>
    ''' Upper bound 100 gives 101 slots, indices 0 through 100.
    ''' </summary>
    Private KankyoSettei(100) As String
    Private SyosikiChk As Boolean
    Private SyosikiChk2 As Boolean
    ''' <summary>
    ''' Ten rows (0 to 9), each with two columns (0 and 1).
    ''' </summary>
    Private KojiFolda(9, 1) As String
    Private ListViewW(1) As Integer
    Private WORKdrive As Integer
    Private Kansi As Integer
    Private KansiKankaku As Integer
    Private JojiKansi As Integer
    Private DRIVE_PATH As String
    Private FILE_TIME As Object
    Private FILE_TIME1 As String
    Private FILE_NAME1 As String
    Private FILE_NAME2 As String
    Private strTargetFileName As String
    Private SaisyoChk As Boolean
    Private DIRsaisyoChk As Boolean = False
    Private BGworkChk As Boolean = False
    ''' <summary>
    ''' Starts as Point.Empty, which is (0, 0).
    ''' </summary>
    Private mouseDownPoint As Point = Point.Empty

    ''' <summary>
    ''' InitializeComponent must run here before any control on the form is touched.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally makes sure the base form is disposed even if disposing the components throws.
        Try
            ' The container is disposed only on an explicit Dispose call, not during finalization,
            ' and only if it was created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
