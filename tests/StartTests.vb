Imports System.IO

Public Class StartTests

    '本体システムの代わりが書いた作業ファイル（見本の入力）をプログラムが読む
    <Fact>
    Public Sub WorkFileOfMainSystemLoads()
        Dim sFile As String = Path.GetTempFileName()
        MainSystem.MainSystem.WriteWorkFile(sFile, File.ReadAllLines(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "sample.txt")))
        Assert.True(LoadVB6WorkFile(sFile))
        File.Delete(sFile)
        Assert.Equal("株式会社見本建設", KihonWisRec2004.Kaisha(0))
        Assert.Equal("東京営業所", MstEigyoRec(1).Name)
        Assert.Equal(2, ShokuinNum)
        Assert.Equal({"見本", "例示"}, {ShokuinRec(0).Namae(0), ShokuinRec(1).Namae(0)})
        '名簿より後の記録も同じ位置から読める
        Assert.Equal("例示", GMeiboRec_RowData(0).Row(1, 0).Namae(0))
        Assert.Equal(1, Kyo_Rec.Kubun(2))
    End Sub

End Class
