''' <summary>
''' 宛名印刷の共通定義。登録関係（PassWord, Reg1Moji～Reg3Moji, PassM/PassS/PassY）と TabPageManager は
''' WellaRa と共用の Module1（003_WellaRa/src/Module1.vb）にあり、ここには Module1 にないものだけを置く。
''' </summary>
Module ATModule

    ''' <summary>1/100 インチあたりの mm。mm の値をこれで割ると印刷座標（1/100 インチ）になる。</summary>
    Public Const MMinch As Double = 0.254

    ''' <summary>一時フォルダー（末尾に区切り文字付き）。WellaRa が ValraLinWork.DAT を書く場所。</summary>
    Public TempPath As String = System.IO.Path.GetTempPath

End Module
