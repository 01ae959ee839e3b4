' Module-wide public fields hold shared settings, plus a helper that measures strings in Shift_JIS
' bytes.
Imports Microsoft.VisualBasic.Strings
Module Module1
    Public PassWord As String
    Public KihonFolder As String
    Public DATADRIVE As String

    Public KankyoSettei(100) As String '環境設定
    Public Pinsatu, PinsatuMoji As String
    Public Hostname As String
    Public KidoTime As String
    Public KIdoDate As String

    Class VBStrings
        ''' <summary>
        ''' Returns the Shift_JIS byte count rather than the character count, so "Aあ" gives 3: one
        ''' byte for A and two for あ.
        ''' </summary>
        Public Shared Function LenB(ByVal stTarget As String) As Integer
            Return System.Text.Encoding.GetEncoding("Shift_JIS").
                   GetByteCount(stTarget)
        End Function

    End Class
End Module
