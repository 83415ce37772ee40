Imports Xunit

''' <summary>
''' Button1 for each type that the free version draws: the title names the product and size, and the
''' per-10 m table holds the quantities worked out from the typed sizes or the product's table.
''' </summary>
Public Class 作図Tests
    Private Shared Sub 基礎(f As tanisuryo.Form1, 厚 As String, 幅 As String, モルタル As String)
        f.TextBox1.Text = 厚
        f.TextBox2.Text = 幅
        f.TextBox3.Text = モルタル
    End Sub

    ''' <summary>
    ''' The arcs at the foot of the two inner walls, 180 to 270 and 270 to 360, mirror each other
    ''' about the section's centre line at x = 105.
    ''' </summary>
    Private Shared Sub 隅の円弧は左右対称(dxf As String())
        Dim 円弧 = 図形(dxf).Where(Function(e) e.名前 = "ARC").ToList()
        Dim 左 = 円弧.Single(Function(e) e.値("50").Single() = "180" AndAlso e.値("51").Single() = "270")
        Dim 右 = 円弧.Single(Function(e) e.値("50").Single() = "270" AndAlso e.値("51").Single() = "360")
        Assert.Equal(105 - Val(左.値("10").Single()), Val(右.値("10").Single()) - 105, 6)
        Assert.Equal(Val(左.値("20").Single()), Val(右.値("20").Single()), 6)
    End Sub

    <Fact>
    Sub PU1は読めるDXFに題名と数量を書く()
        Dim dxf = 描く("PU1", "150", Sub(f) 基礎(f, "100", "600", "20"))
        Assert.Contains("Ｕ型側溝150(B150-H150)", dxf)
        Assert.Contains("6.000", dxf)
        Assert.Contains("0.160×0.020×10.000", dxf)
        Assert.Contains("0.032", dxf)

        ' Read as code/value pairs, every code is an integer; ENTITIES is closed by ENDSEC and
        ' the file ends with EOF.
        Assert.Equal(0, dxf.Length Mod 2)
        For n = 0 To dxf.Length - 1 Step 2
            Dim code As Integer
            Assert.True(Integer.TryParse(dxf(n).Trim(), code), $"line {n + 1}: group code '{dxf(n)}'")
        Next
        Dim entities = Array.IndexOf(dxf, "ENTITIES")
        Assert.True(entities > 0)
        Assert.True(Array.IndexOf(dxf, "ENDSEC", entities) > entities)
        Assert.Equal("EOF", dxf.Last())

        ' The LAYER table lists the layers of GasouTN.dat.
        Dim layers As New List(Of String)
        For n = Array.IndexOf(dxf, "LAYER") + 1 To Array.IndexOf(dxf, "ENDTAB", Array.IndexOf(dxf, "LAYER")) - 1
            If dxf(n) = "LAYER" Then layers.Add(dxf(n + 2))
        Next
        Assert.Equal({"D-TTL-FRAM", "D-TTL-TXT", "D-STR", "D-STR-DIM", "D-STR-HTXT", "D-STR-STR1", "D-STR-TXT", "D-MTR-MTXT"}, layers)

        ' Every text names a style of the STYLE table, and each dashed line type is as long as its
        ' dashes and gaps.
        Dim 全 = 図形(dxf)
        Dim 書体 = 全.Where(Function(e) e.名前 = "STYLE").Select(Function(e) e.値("2").Single()).ToList()
        For Each 文字 In 全.Where(Function(e) e.名前 = "TEXT")
            Assert.Contains(文字.値("7").Single(), 書体)
        Next
        For Each 線種 In 全.Where(Function(e) e.名前 = "LTYPE" AndAlso e.値("49").Any())
            Assert.Equal(Val(線種.値("40").Single()), 線種.値("49").Sum(Function(v) Math.Abs(Val(v))), 6)
        Next
    End Sub

    <Fact>
    Sub PU3は題名と数量を書く()
        Dim dxf = 描く("PU3", "250", Sub(f) 基礎(f, "100", "700", "30"))
        Assert.Contains("車道用落蓋式側溝PU3 250(B250-H395 縦断T-25)", dxf)
        Assert.Contains("7.000", dxf)
        Assert.Contains("0.300×0.030×10.000", dxf)
        Assert.Contains("0.090", dxf)
        隅の円弧は左右対称(dxf)

        ' With no mortar the section has no mortar leader, and the row under the base still
        ' splits it into overhang, product width and overhang.
        Dim 全 = 図形(描く("PU3", "250", Sub(f) 基礎(f, "100", "700", "0"))).Where(Function(e) e.名前 = "TEXT").ToList()
        Dim 文字 = Function(層 As String) 全.Where(Function(e) e.値("8").Single() = 層).Select(Function(e) e.値("1").Single())
        Assert.DoesNotContain("敷モルタル", 文字("D-STR-HTXT"))
        Assert.Contains("200,300,200", String.Join(",", 文字("D-STR-DIM")))
    End Sub

    <Fact>
    Sub DoAは題名と数量を書く()
        Dim dxf = 描く("DoA", "600A", Sub(f) 基礎(f, "150", "800", "20"))
        Assert.Contains("管渠型側溝DOA 600A(B600-H600)", dxf)
        Assert.Contains("8.000", dxf)
        Assert.Contains("0.450×0.020×10.000", dxf)
        Assert.Contains("0.090", dxf)
    End Sub

    <Fact>
    Sub Uは題名と数量を書く()
        Dim dxf = 描く("U", "180", Sub(f) 基礎(f, "100", "500", "20"))
        Assert.Contains("Ｕ型側溝(農業用)180(B180-H180)", dxf)
        Assert.Contains("5.000", dxf)
        Assert.Contains("0.190×0.020×10.000", dxf)
        Assert.Contains("0.038", dxf)
        隅の円弧は左右対称(dxf)
    End Sub

    <Fact>
    Sub P1RCは製品の表から数量を書く()
        Dim dxf = 描く("P1RC", "P1 - RC - D200")
        Assert.Contains("暗渠-パイプカルバート(P1-RC-D200)", dxf)
        Assert.Contains("t=150", dxf)
        Assert.Contains("0.509", dxf)
    End Sub

    <Fact>
    Sub cboxは基礎コンクリートの数量を書く()
        Dim dxf = 描く("cbox", "600×600", Sub(f)
                                                基礎(f, "100", "600", "20")
                                                f.TextBox11.Text = "800"
                                                f.TextBox12.Text = "150"
                                            End Sub)
        Assert.Contains("ボックスカルバート 600×600(B600-H600)", dxf)
        Assert.Contains("0.800×0.150×10.000", dxf)
        Assert.Contains("1.200", dxf)
    End Sub

    <Fact>
    Sub cboxの外形は内空と壁と床版の厚さの和()
        ' 2200×2200 is 2200 high inside, the 2300 wide boxes have 180 walls (2660 wide outside,
        ' which the mortar row measures), and 2400×2400 has 210 slabs (2820 high outside).
        Dim 入力 As Action(Of tanisuryo.Form1) = Sub(f) 基礎(f, "100", "3000", "20")
        Assert.Contains("ボックスカルバート 2200×2200(B2200-H2200)", 描く("cbox", "2200×2200", 入力))
        Assert.Contains("2.660×0.020×10.000", 描く("cbox", "2300×2000", 入力))
        Assert.Contains("2.660×0.020×10.000", 描く("cbox", "2300×2300", 入力))
        Assert.Contains("2820", 描く("cbox", "2400×2400", 入力))
    End Sub

    <Fact>
    Sub PL1は製品の表から数量を書く()
        Dim dxf = 描く("PL1", "PL1-B500-H200-T150")
        Assert.Contains("組み合わせL型側溝PL1 (PL1-B500-H200-T150)", dxf)
        Assert.Contains("片面R　B種", dxf)
        Assert.Contains("8.500", dxf)
        Assert.Contains("0.823", dxf)
    End Sub

    <Fact>
    Sub 縮尺が空なら1対20()
        Assert.Contains("縮尺　s=1: 20", 描く("PU1", "150"))
        Assert.Contains("縮尺　s=1: 50", 描く("PU1", "150", Sub(f) f.TextBox4.Text = "50"))
    End Sub

    <Fact>
    Sub 同じ窓で前に描いた種類に左右されない()
        Dim 入力 As Action(Of tanisuryo.Form1) = Sub(f)
                                                   基礎(f, "100", "900", "20")
                                                   f.TextBox11.Text = "1000"
                                                   f.TextBox12.Text = "150"
                                               End Sub
        Assert.Equal(描く("cbox", "600×600", 入力), 描く("cbox", "600×600", 入力, "PU1", "150"))
        Assert.Equal(描く("DoA", "600A", 入力), 描く("DoA", "600A", 入力, "cbox", "600×600"))
        Assert.Equal(描く("PU3", "250", 入力), 描く("PU3", "250", 入力, "cbox", "600×600"))
    End Sub
End Class
