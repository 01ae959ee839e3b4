''' <summary>
''' Module1（WellaRa と共用、003_WellaRa/src/Module1.vb）のうち、宛名印刷だけが使う分。
''' </summary>
Partial Module Module1

    ''' <summary>ATForm のタブの表示・非表示を切り替える。</summary>
    Public _tabPageManager As TabPageManager

End Module
