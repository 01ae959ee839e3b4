' Button handlers for the file list, plus string helpers. The rename and delete handlers share the
' field strTargetFileName, which each one sets from the selection, then checks with Dir under
' DRIVE_PATH. After a change they call re_flesh to reload the list. MojiA, MojiB and MojiC decode
' Base64 into the Pass and Reg fields, and Pswhenkan rebuilds the Pass fields from two-character
' numeric codes.
Imports System.Runtime.InteropServices
Imports System.Text
Imports Microsoft.Win32
Partial Public Class SLMlinks
    Inherits System.Windows.Forms.Form

    '選択されているアイテムのサブアイテム情報

Private Sub ListView1_QueryContinueDrag(ByVal sender As Object, ByVal e As System.Windows.Forms.QueryContinueDragEventArgs) Handles ListView1.QueryContinueDrag
        ' In the KeyState flags, 2 is the right mouse button, so pressing it during a drag cancels
        ' the drag.
        If (e.KeyState And 2) = 2 Then
            e.Action = DragAction.Cancel
        End If
    End Sub
#Region "終了"
    Private Sub Button終了_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button終了.Click
        Me.Close()
    End Sub
#End Region
#Region "リネーム"
    Private Sub Buttonリネーム_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Buttonリネーム.Click
        If ListView1.SelectedItems.Count = 0 Then
            MessageBox.Show("ファイルが選択されていません。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            ' strTargetFileName is assigned only when exactly one item is selected.
            If ListView1.SelectedItems.Count = 1 Then strTargetFileName = ListView1.SelectedItems(0).Text
            ' Dir returns an empty string when no file matches, so a name that no longer exists on
            ' disk falls through without any message.
            If Dir(DRIVE_PATH & "\" & strTargetFileName) = "" Then

            Else
                Dim strAnswer As String = InputBox("変更するファイル名を入力してください。", "ファイル名変更", strTargetFileName)
                ' InputBox returns an empty string both on Cancel and on empty input, so either
                ' one leaves the name unchanged.
                If strAnswer = "" Then
                    MessageBox.Show("ファイル名は、変更されません。", "確認", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub
                Else
                    Try
                        ' RenameFile takes only the new file name, not a path, so the file stays
                        ' in DRIVE_PATH.
                        My.Computer.FileSystem.RenameFile(DRIVE_PATH & "\" & strTargetFileName, strAnswer)
                    Catch ex As Exception
                        MessageBox.Show("ファイル名を変更できませんでした。" & vbCr & vbCr & ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try
                    MessageBox.Show("ファイル名を変更しました。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    ' Reload the list so it shows the new name.
                    Call re_flesh()
                End If
            End If
        End If
    End Sub
#End Region
#Region "リフレッシュ"
    Private Sub Buttonリフレッシュ_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Buttonリフレッシュ.Click
        Call re_flesh()
    End Sub
#End Region
#Region "削除"
    Private Sub Button削除_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button削除.Click

        If ListView1.SelectedItems.Count = 0 Then
            MessageBox.Show("ファイルが選択されていません。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            If ListView1.SelectedItems.Count = 1 Then strTargetFileName = ListView1.SelectedItems(0).Text
            If Dir(DRIVE_PATH & "\" & strTargetFileName) = "" Then


            Else
                ' The second button (No) is the default, so pressing Enter does not delete.
                If MessageBox.Show("選択されているファイルを削除します。" & vbCr & vbCr & "よろしいですか？", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, _
                                    MessageBoxDefaultButton.Button2) = DialogResult.No Then
                    Exit Sub
                Else

                    ' Kill runs outside a Try block, so a failure here raises an exception from
                    ' the handler.
                    Kill(DRIVE_PATH & "\" & strTargetFileName)

                    MessageBox.Show("ファイルを削除しました。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Call re_flesh()
                End If
            End If
        End If
    End Sub
#End Region

#Region "文字列"
    ''' <summary>
    ''' Replaces the Base64 text in PassS with its UTF-8 decoding and sets Reg1Moji from a fixed
    ''' Base64 literal. MojiB and MojiC follow the same pattern for PassY/Reg2Moji and
    ''' PassM/Reg3Moji.
    ''' </summary>
    Private Sub MojiA()
        Dim retB() As Byte
        Dim strB As String
        strB = PassS
        'Base64をデコードする
        retB = System.Convert.FromBase64String(strB)
        'デコードデータは、元がUTF-8の対応表になっている
        'バイト型配列からUTF-8の文字列に変換
        PassS = System.Text.Encoding.UTF8.GetString(retB)


        strB = "WkRCM05ldA=="
        'Base64をデコードする
        retB = System.Convert.FromBase64String(strB)
        'バイト型配列からUTF-8の文字列に変換
        Reg1Moji = System.Text.Encoding.UTF8.GetString(retB)
    End Sub

    Private Sub MojiB()
        Dim retB() As Byte
        Dim strB As String
        strB = PassY
        'Base64をデコードする
        retB = System.Convert.FromBase64String(strB)
        'デコードデータは、元がUTF-8の対応表になっている
        'バイト型配列からUTF-8の文字列に変換
        PassY = System.Text.Encoding.UTF8.GetString(retB)


        strB = "VXNlcg=="
        'Base64をデコードする
        retB = System.Convert.FromBase64String(strB)
        'バイト型配列からUTF-8の文字列に変換
        Reg2Moji = System.Text.Encoding.UTF8.GetString(retB)
    End Sub
    Private Sub MojiC()
        Dim retB() As Byte
        Dim strB As String
        strB = PassM
        'Base64をデコードする
        retB = System.Convert.FromBase64String(strB)
        'デコードデータは、元がUTF-8の対応表になっている
        'バイト型配列からUTF-8の文字列に変換
        PassM = System.Text.Encoding.UTF8.GetString(retB)


        strB = "UGFzc1dvcmQ="
        'Base64をデコードする
        retB = System.Convert.FromBase64String(strB)
        'バイト型配列からUTF-8の文字列に変換
        Reg3Moji = System.Text.Encoding.UTF8.GetString(retB)
    End Sub


    Private Sub Pswhenkan()
        Dim pswFile As String
        Dim swhenkan As Integer

        pswFile = PassS
        PassS = ""
        ' Each two-character chunk is converted to a number and then to the character with that
        ' code, so for example "6566" becomes "AB". With an odd length, the last chunk is a single
        ' character.
        For swhenkan = 1 To Len(pswFile) Step 2
            PassS = PassS + ChrW(Mid(pswFile, swhenkan, 2))
        Next

        pswFile = PassY
        PassY = ""
        For swhenkan = 1 To Len(pswFile) Step 2
            PassY = PassY + ChrW(Mid(pswFile, swhenkan, 2))
        Next

        pswFile = PassM
        PassM = ""
        For swhenkan = 1 To Len(pswFile) Step 2
            PassM = PassM + ChrW(Mid(pswFile, swhenkan, 2))
        Next

    End Sub
#End Region
End Class
