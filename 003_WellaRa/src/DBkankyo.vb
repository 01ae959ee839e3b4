' A Windows form that builds its controls in the constructor and, on disposal, frees the
' designer's component container before the base form.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class DBkankyo
    Inherits System.Windows.Forms.Form

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    Dim HenkanChk As Boolean = False        '変換チェック用

    ''' <summary>
    ''' Bound 99 gives 100 slots, indexed 0 to 99.
    ''' </summary>
    Dim WorkDbData(99) As String              'ワーク領域
    Dim WorkData(99) As Object

    Dim DBfilename As String

    Dim TempPath As String = System.IO.Path.GetTempPath()

    Public Sub New()
        InitializeComponent()
    End Sub

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' This runs in Finally, so the base form is disposed even if components.Dispose
            ' throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
