''' <summary>
''' 宛名印刷だけが使う Module1 の分。残り（003_WellaRa/src/Module1.vb）は WellaRa.exe のものを参照する。
''' </summary>
Partial Module Module1

    ''' <summary>ATForm のタブの表示・非表示を切り替える。</summary>
    Public _tabPageManager As TabPageManager

End Module
