' Writes the LAYER and STYLE tables of a DXF drawing to the output file whose number is held in
' fileno, which must already be open for writing, and sets the current layer, color and thickness
' for later drawing. MakeLayer reads layer records from GasouTN.dat into the shared arrays Lyclr,
' Lytyp, Lythk and Lynam and the count Lnu, and writes one LAYER entry per record. layer0 later
' searches those same arrays, so it can only find names after MakeLayer has run. Layer sets the
' same current values from a color word instead. The private structures group named sets of
' dimensions, and each has a setter that copies its arguments in order.
Option Strict Off
Option Explicit On 

Partial Public Class Form1
    Inherits System.Windows.Forms.Form


    Public Sub MakeLayer()
        Dim i, fileno2 As Integer
        Dim Lytype2 As String
        ' FreeFile returns a file number that is not in use, so the input file can be open while
        ' fileno stays open for writing.
        fileno2 = FreeFile()
        ' Each PrintLine writes one line, and DXF lines alternate between a group code and its
        ' value. This 0 and the next line start the table, code 2 names it, and code 70 carries
        ' the entry count field.
        PrintLine(fileno, 0) 'New 040518
        PrintLine(fileno, "TABLE") 'New 040615
        PrintLine(fileno, 2) 'New 040615
        PrintLine(fileno, "LAYER") 'New 040615
        PrintLine(fileno, 70) 'New 040615
        PrintLine(fileno, 16) 'New 040615
        ' This 0 is the group code for whatever follows: the first LAYER line, or ENDTAB if the
        ' file holds no records.
        PrintLine(fileno, 0) 'New 040518
        ' The path is relative, so the file is looked up in the current working directory. A
        ' missing file raises an exception after the table header has already been written to
        ' fileno.
        FileOpen(fileno2, "GasouTN.dat", OpenMode.Input)
        ' The first line holds the record count. Val turns a non-numeric line into 0, so the loop
        ' is skipped and an empty table is closed.
        Lnu = Val(LineInput(fileno2))
        ' The shared arrays are used from index 1 up to Lnu, so they must have an upper bound of
        ' at least Lnu.
        For i = 1 To Lnu
            ' Input reads one comma- or newline-separated field per call, so each record is color,
            ' linetype code, thickness and name in that order, for example 1,2,0.5,WALL.
            Input(fileno2, Lyclr(i))
            Input(fileno2, Lytyp(i))
            Input(fileno2, Lythk(i))
            Input(fileno2, Lynam(i))
            ' Linetype codes 1 to 5 map to DXF linetype names. Lytype2 is declared outside the
            ' loop, so any other code reuses the name chosen for the previous record.
            If Lytyp(i) = 1 Then Lytype2 = "CONTINUOUS"
            If Lytyp(i) = 2 Then Lytype2 = "HIDDEN"
            If Lytyp(i) = 3 Then Lytype2 = "CENTER"
            If Lytyp(i) = 4 Then Lytype2 = "PHANTOM"
            If Lytyp(i) = 5 Then Lytype2 = "DOT"
            ' Each entry is written as code 2 with the layer name, 70 with flags 0, 62 with the
            ' color number and 6 with the linetype name. It ends with a 0 that introduces the next
            ' entry or ENDTAB.
            PrintLine(fileno, "LAYER") 'New 040615
            PrintLine(fileno, 2) 'New 040615
            PrintLine(fileno, Lynam(i)) 'New 040615
            PrintLine(fileno, 70) 'New 040615
            PrintLine(fileno, 0) 'New 040518
            PrintLine(fileno, 62) 'New 040615
            PrintLine(fileno, Lyclr(i)) 'New 040615
            PrintLine(fileno, 6) 'New 040615
            PrintLine(fileno, Lytype2) 'New 040615
            PrintLine(fileno, 0) 'New 040518
        Next i
        ' Only the input file is closed here; fileno stays open for the sections the caller writes
        ' next.
        FileClose(fileno2)
        PrintLine(fileno, "ENDTAB") 'New 040615
    End Sub

    Public Sub bunkai(ByVal t As String) 'New 040427
        Dim i3 As Integer
        Dim t2 As String
        For i3 = 1 To Len(t)
            t2 = Mid(t, 1)
        Next
    End Sub
    ''' <summary>
    ''' Writes a STYLE table with two entries in the same code/value layout. The count 2 written
    ''' after code 70 matches the loop bound.
    ''' </summary>
    Public Sub MakeStyle() 'New 040615
        PrintLine(fileno, 0)
        PrintLine(fileno, "TABLE")
        PrintLine(fileno, 2)
        PrintLine(fileno, "STYLE")
        PrintLine(fileno, 70)
        PrintLine(fileno, 2)
        PrintLine(fileno, 0)
        ' The counter i is not declared in this method, so it is shared with other members such as
        ' layer0, and this loop overwrites its value.
        For i = 1 To 2
            ' Both array slots are filled on every pass before index i is read below, so the first
            ' pass already sees its values. The arrays need an upper bound of at least 2.
            stynam(1) = "STANDARD"
            styfont(1) = ""
            stynam(2) = "KANJI"
            styfont(2) = "MS明朝"
            PrintLine(fileno, "STYLE")
            PrintLine(fileno, 2)
            PrintLine(fileno, stynam(i))
            PrintLine(fileno, 70)
            PrintLine(fileno, 0)
            ' The codes written are 40 for fixed height 1.0, 41 for width factor 1.0, 50 for
            ' oblique angle 0, 71 for generation flags 0, 42 for last height used 0.2, 3 for
            ' primary font file TXT, and 4 for the big font from styfont(i). The STANDARD entry
            ' therefore writes an empty big font line.
            PrintLine(fileno, 40)
            PrintLine(fileno, 1.0#)
            PrintLine(fileno, 41)
            PrintLine(fileno, 1.0#)
            PrintLine(fileno, 50)
            PrintLine(fileno, 0.0#)
            PrintLine(fileno, 71)
            PrintLine(fileno, 0)
            PrintLine(fileno, 42)
            PrintLine(fileno, 0.2)
            PrintLine(fileno, 3)
            PrintLine(fileno, "TXT")
            PrintLine(fileno, 4)
            PrintLine(fileno, styfont(i))
            ' This trailing 0 introduces the second STYLE entry or the ENDTAB.
            PrintLine(fileno, 0)
        Next
        PrintLine(fileno, "ENDTAB")
    End Sub

    ''' <summary>
    ''' Sets the current layer name, color number and thickness directly rather than from the loaded
    ''' table. The seven recognized color words give the numbers 1 to 7 in the order tested. Any
    ''' other word leaves col at its previous value, while Gasou and Thickness are still replaced.
    ''' </summary>
    Public Sub Layer(ByVal str As String, ByVal iro As String, ByVal thick As Double)
        Gasou = str
        If iro = "赤" Then col = 1
        If iro = "黄" Then col = 2
        If iro = "緑" Then col = 3
        If iro = "空" Then col = 4
        If iro = "青" Then col = 5
        If iro = "紫" Then col = 6
        If iro = "黒" Then col = 7
        Thickness = thick
    End Sub
    ''' <summary>
    ''' Looks str up among the Lnu layers loaded by MakeLayer and copies that layer's color and
    ''' thickness. The first matching name wins, so a later duplicate is never used. If nothing
    ''' matches, or Lnu is 0, only Gasou changes, and col and Thickness keep their previous values.
    ''' </summary>
    Public Sub layer0(ByVal str As String)
        Gasou = str
        ' For example, with Lnu = 3 and str equal to Lynam(2), the loop exits at i = 2, leaving
        ' the shared i at 2.
        For i = 1 To Lnu
            If Gasou = Lynam(i) Then
                col = Lyclr(i)
                Thickness = Lythk(i)
                Exit Sub
            End If
        Next i
    End Sub

    ''' <summary>
    ''' End stops the whole application immediately, without running the form's closing events.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        End
    End Sub

    Private Sub TextBox1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox1.TextChanged

    End Sub

    Private Sub ComboBox3_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox3.SelectedIndexChanged
        ' Stores a 1-based choice: index 0 gives Syur3 = 1. When the selection is cleared,
        ' SelectedIndex is -1, giving 0.
        Syur3 = ComboBox3.SelectedIndex + 1
    End Sub

#Region "ユーザー定義型"
#Region "U定形"
    ''' <summary>
    ''' Structures are value types, so assigning one copies every field. A setter changes only the
    ''' variable or array element it is called on, not copies taken earlier.
    ''' </summary>
    Private Structure Pu1
        ' Pu1の変数を初期化
        Public Name As String
        ''' <summary>
        ''' setPu1 maps arguments in order: d1 to d7 go to a through g, and d8 goes to R.
        ''' </summary>
        Public a, b, c, d, e, f, g, R As Double
        ' Pu1の全ての変数の値をセットする
        Public Sub setPu1(ByVal n As String, ByVal d1 As Double, ByVal d2 As Double, ByVal d3 As Double, ByVal d4 As Double, ByVal d5 As Double, ByVal d6 As Double, ByVal d7 As Double, ByVal d8 As Double)
            Name = n
            a = d1
            b = d2
            c = d3
            d = d4
            e = d5
            f = d6
            g = d7
            R = d8
        End Sub
    End Structure
    ''' <summary>
    ''' Pu2 and Pu3 have the same twelve Double fields and the same setter argument order.
    ''' </summary>
    Private Structure Pu2
        ' 変数を初期化
        Public Name As String
        ''' <summary>
        ''' The setter fills these fields in declaration order from d1 to d12, so callers must pass
        ''' values in that order, not alphabetically. For example, d1 goes to ad and d4 goes to b.
        ''' </summary>
        Public ad, d, dd, b, e, bd, f, t, td, H, a, c As Double
        ' 全ての変数の値をセットする
        Public Sub setPu2(ByVal n As String, ByVal d1 As Double, ByVal d2 As Double, ByVal d3 As Double, ByVal d4 As Double, ByVal d5 As Double, ByVal d6 As Double, ByVal d7 As Double, ByVal d8 As Double, ByVal d9 As Double, ByVal d10 As Double, ByVal d11 As Double, ByVal d12 As Double)
            Name = n
            ad = d1
            d = d2
            dd = d3
            b = d4
            e = d5
            bd = d6
            f = d7
            t = d8
            td = d9
            H = d10
            a = d11
            c = d12
        End Sub
    End Structure
    Private Structure Pu3
        ' 変数を初期化
        Public Name As String
        Public ad, d, dd, b, e, bd, f, t, td, H, a, c As Double
        ' 全ての変数の値をセットする
        Public Sub setPu3(ByVal n As String, ByVal d1 As Double, ByVal d2 As Double, ByVal d3 As Double, ByVal d4 As Double, ByVal d5 As Double, ByVal d6 As Double, ByVal d7 As Double, ByVal d8 As Double, ByVal d9 As Double, ByVal d10 As Double, ByVal d11 As Double, ByVal d12 As Double)
            Name = n
            ad = d1
            d = d2
            dd = d3
            b = d4
            e = d5
            bd = d6
            f = d7
            t = d8
            td = d9
            H = d10
            a = d11
            c = d12
        End Sub
    End Structure
#End Region
#Region "DO形"
    '--------DO-A------
    Private Structure DoA
        ' 変数を初期化
        Public Name As String
        ''' <summary>
        ''' The setter assigns d12 to R2 and d13 to R1, so the last two arguments run R2 before R1.
        ''' </summary>
        Public a, b, c, d, e, f, g, H, i, j, k, R2, R1 As Double
        ' 全ての変数の値をセットする
        Public Sub setDoA(ByVal n As String, ByVal d1 As Double, ByVal d2 As Double, ByVal d3 As Double, ByVal d4 As Double, ByVal d5 As Double, ByVal d6 As Double, ByVal d7 As Double, ByVal d8 As Double, ByVal d9 As Double, ByVal d10 As Double, ByVal d11 As Double, ByVal d12 As Double, ByVal d13 As Double)
            Name = n
            a = d1
            b = d2
            c = d3
            d = d4
            e = d5
            f = d6
            g = d7
            H = d8
            i = d9
            j = d10
            k = d11
            R2 = d12
            R1 = d13
        End Sub
    End Structure
    '--------DO-B------
    Private Structure DoB
        ' 変数を初期化
        Public Name As String
        ''' <summary>
        ''' d5 goes to dd1 and d7 goes to ed, which sit between d and e and between e and f. From
        ''' the fifth argument on, positions therefore do not follow plain letter order.
        ''' </summary>
        Public a, b, c, d, dd1, e, ed, f, g, h, i, j, k, r As Double
        ' 全ての変数の値をセットする
        Public Sub setDoB(ByVal n As String, ByVal d1 As Double, ByVal d2 As Double, ByVal d3 As Double, ByVal d4 As Double, ByVal d5 As Double, ByVal d6 As Double, ByVal d7 As Double, ByVal d8 As Double, ByVal d9 As Double, ByVal d10 As Double, ByVal d11 As Double, ByVal d12 As Double, ByVal d13 As Double, ByVal d14 As Double)
            Name = n
            a = d1
            b = d2
            c = d3
            d = d4
            dd1 = d5
            e = d6
            ed = d7
            f = d8
            g = d9
            h = d10
            i = d11
            j = d12
            k = d13
            r = d14
        End Sub
    End Structure
#End Region
#Region "UN形"
    Private Structure Un
        ' 変数を初期化
        Public Name As String
        ''' <summary>
        ''' setUn's first argument goes to bb, and the rest follow this declaration order, so d10
        ''' and d11 land in a and c.
        ''' </summary>
        Public bb, d, b, e, g, dd, f, t1, t2, a, c As Double
        ' 全ての変数の値をセットする
        Public Sub setUn(ByVal n As String, ByVal d1 As Double, ByVal d2 As Double, ByVal d3 As Double, ByVal d4 As Double, ByVal d5 As Double, ByVal d6 As Double, ByVal d7 As Double, ByVal d8 As Double, ByVal d9 As Double, ByVal d10 As Double, ByVal d11 As Double)
            Name = n
            bb = d1
            d = d2
            b = d3
            e = d4
            g = d5
            dd = d6
            f = d7
            t1 = d8
            t2 = d9
            a = d10
            c = d11
        End Sub
    End Structure
#End Region
#Region "P1形"
    Private Structure P1RC
        ' 変数を初期化
        Public Name As String
        ''' <summary>
        ''' P1RC, P1PC, P2RC and P2PC share these twelve fields and the same setter order, d1 to D
        ''' through d12 to Kansu.
        ''' </summary>
        Public D, t, h1, h2, h3, h4 As Double
        Public b1, b2, Conc, Waku, Kiso, Kansu As Double
        ' 全ての変数の値をセットする
        Public Sub setP1RC(ByVal n As String, ByVal d1 As Double, ByVal d2 As Double, ByVal d3 As Double, ByVal d4 As Double, ByVal d5 As Double, ByVal d6 As Double, ByVal d7 As Double, ByVal d8 As Double, ByVal d9 As Double, ByVal d10 As Double, ByVal d11 As Double, ByVal d12 As Double)
            Name = n
            D = d1
            t = d2
            h1 = d3
            h2 = d4
            h3 = d5
            h4 = d6
            b1 = d7
            b2 = d8
            Conc = d9
            Waku = d10
            Kiso = d11
            Kansu = d12
        End Sub
    End Structure
    Private Structure P1PC
        ' 変数を初期化
        Public Name As String
        Public D, t, h1, h2, h3, h4 As Double
        Public b1, b2, Conc, Waku, Kiso, Kansu As Double
        ' 全ての変数の値をセットする
        Public Sub setP1PC(ByVal n As String, ByVal d1 As Double, ByVal d2 As Double, ByVal d3 As Double, ByVal d4 As Double, ByVal d5 As Double, ByVal d6 As Double, ByVal d7 As Double, ByVal d8 As Double, ByVal d9 As Double, ByVal d10 As Double, ByVal d11 As Double, ByVal d12 As Double)
            Name = n
            D = d1
            t = d2
            h1 = d3
            h2 = d4
            h3 = d5
            h4 = d6
            b1 = d7
            b2 = d8
            Conc = d9
            Waku = d10
            Kiso = d11
            Kansu = d12
        End Sub
    End Structure
#End Region
#Region "P2形"
    Private Structure P2RC
        ' 変数を初期化
        Public Name As String
        Public D, t, h1, h2, h3, h4 As Double
        Public b1, b2, Conc, Waku, Kiso, Kansu As Double
        ' 全ての変数の値をセットする
        Public Sub setP2RC(ByVal n As String, ByVal d1 As Double, ByVal d2 As Double, ByVal d3 As Double, ByVal d4 As Double, ByVal d5 As Double, ByVal d6 As Double, ByVal d7 As Double, ByVal d8 As Double, ByVal d9 As Double, ByVal d10 As Double, ByVal d11 As Double, ByVal d12 As Double)
            Name = n
            D = d1
            t = d2
            h1 = d3
            h2 = d4
            h3 = d5
            h4 = d6
            b1 = d7
            b2 = d8
            Conc = d9
            Waku = d10
            Kiso = d11
            Kansu = d12
        End Sub
    End Structure
    Private Structure P2PC
        ' 変数を初期化
        Public Name As String
        Public D, t, h1, h2, h3, h4 As Double
        Public b1, b2, Conc, Waku, Kiso, Kansu As Double
        ' 全ての変数の値をセットする
        Public Sub setP2PC(ByVal n As String, ByVal d1 As Double, ByVal d2 As Double, ByVal d3 As Double, ByVal d4 As Double, ByVal d5 As Double, ByVal d6 As Double, ByVal d7 As Double, ByVal d8 As Double, ByVal d9 As Double, ByVal d10 As Double, ByVal d11 As Double, ByVal d12 As Double)
            Name = n
            D = d1
            t = d2
            h1 = d3
            h2 = d4
            h3 = d5
            h4 = d6
            b1 = d7
            b2 = d8
            Conc = d9
            Waku = d10
            Kiso = d11
            Kansu = d12
        End Sub
    End Structure
#End Region
#Region "P3形"
    Private Structure P3
        ' 変数を初期化
        Public Name As String
        ''' <summary>
        ''' P3 extends that layout with j and k after b2, plus three groups R1, R2 and R3, each
        ''' beginning with a String member. The R1 group has no length field, unlike R2 and R3.
        ''' </summary>
        Public D, t, h1, h2, h3, b1, b2, j, k, Conc, Waku, Kiso, Kansu As Double
        Public R1d As String, R1h, R1t, R1w As Double
        Public R2d As String, R2h, R2l, R2t, R2w As Double
        ''' <summary>
        ''' R3h and total are Double, but their setter arguments d24 and d28 are String. Under
        ''' Option Strict Off the assignment converts at run time, and text that is not numeric
        ''' raises an InvalidCastException.
        ''' </summary>
        Public R3d As String, R3h, R3l, R3t, R3w, total As Double
        ' 全ての変数の値をセットする
        Public Sub setP3(ByVal n As String, ByVal d1 As Double, ByVal d2 As Double, ByVal d3 As Double, ByVal d4 As Double, ByVal d5 As Double, ByVal d6 As Double, ByVal d7 As Double, ByVal d8 As Double, ByVal d9 As Double, ByVal d10 As Double, ByVal d11 As Double, ByVal d12 As Double, ByVal d13 As Double, ByVal d14 As String, ByVal d15 As Double, ByVal d16 As Double, ByVal d17 As Double, ByVal d18 As String, ByVal d19 As Double, ByVal d20 As Double, ByVal d21 As Double, ByVal d22 As Double, ByVal d23 As String, ByVal d24 As String, ByVal d25 As Double, ByVal d26 As Double, ByVal d27 As Double, ByVal d28 As String)
            Name = n
            D = d1
            t = d2
            h1 = d3
            h2 = d4
            h3 = d5
            b1 = d6
            b2 = d7
            j = d8
            k = d9
            Conc = d10
            Waku = d11
            Kiso = d12
            Kansu = d13
            R1d = d14
            R1h = d15
            R1t = d16
            R1w = d17
            R2d = d18
            R2h = d19
            R2l = d20
            R2t = d21
            R2w = d22
            R3d = d23
            R3h = d24
            R3l = d25
            R3t = d26
            R3w = d27
            total = d28
        End Sub
    End Structure
    Private Structure P4
        ' 変数を初期化
        Public Name As String
        Public D, t, h1, h2, h3, b1, b2, j, k, Conc, Waku, Kiso, Kansu As Double
        Public R1d As String, R1h, R1t, R1w As Double
        ''' <summary>
        ''' P4 holds the same members as P3 without the R3 group. Its total comes from d23, a String
        ''' that is converted the same way.
        ''' </summary>
        Public R2d As String, R2h, R2l, R2t, R2w, total As Double
        ' 全ての変数の値をセットする
        Public Sub setP4(ByVal n As String, ByVal d1 As Double, ByVal d2 As Double, ByVal d3 As Double, ByVal d4 As Double, ByVal d5 As Double, ByVal d6 As Double, ByVal d7 As Double, ByVal d8 As Double, ByVal d9 As Double, ByVal d10 As Double, ByVal d11 As Double, ByVal d12 As Double, ByVal d13 As Double, ByVal d14 As String, ByVal d15 As Double, ByVal d16 As Double, ByVal d17 As Double, ByVal d18 As String, ByVal d19 As Double, ByVal d20 As Double, ByVal d21 As Double, ByVal d22 As Double, ByVal d23 As String)
            Name = n
            D = d1
            t = d2
            h1 = d3
            h2 = d4
            h3 = d5
            b1 = d6
            b2 = d7
            j = d8
            k = d9
            Conc = d10
            Waku = d11
            Kiso = d12
            Kansu = d13
            R1d = d14
            R1h = d15
            R1t = d16
            R1w = d17
            R2d = d18
            R2h = d19
            R2l = d20
            R2t = d21
            R2w = d22
            total = d23
        End Sub
    End Structure
#End Region
#Region "箱体"
    Private Structure CBX
        ' 変数を初期化
        Public Name As String
        Public B, B1, H, H1, L, T1, T2, T3, C As Double
        ' 全ての変数の値をセットする
        Public Sub setCBX(ByVal n As String, ByVal d1 As Double, ByVal d2 As Double, ByVal d3 As Double, ByVal d4 As Double, ByVal d5 As Double, ByVal d6 As Double, ByVal d7 As Double, ByVal d8 As Double, ByVal d9 As Double)
            Name = n
            B = d1
            B1 = d2
            H = d3
            H1 = d4
            L = d5
            T1 = d6
            T2 = d7
            T3 = d8
            C = d9
        End Sub
    End Structure
#End Region
#Region "構造算定表に使う"
    '石
    Private Structure Blk
        'Stone(construction)
        ' 変数を初期化
        Public Name As String
        ''' <summary>
        ''' This structure's setter is named setStone. It copies d1 to d5 into a, b, h, r and L in
        ''' that order.
        ''' </summary>
        Public a, b, h, r, L As Double
        ' 全ての変数の値をセットする
        Public Sub setStone(ByVal n As String, ByVal d1 As Double, ByVal d2 As Double, ByVal d3 As Double, ByVal d4 As Double, ByVal d5 As Double)
            Name = n
            a = d1
            b = d2
            h = d3
            r = d4
            L = d5
        End Sub
    End Structure

#End Region
#Region "部材関係"
    Private Structure PL1
        ' 変数を初期化
        Public Name As String
        Public B, H, T, b1, b2, b3, b4, h1, h2, h3, Conc, Waku, Kiso As Double
        ''' <summary>
        ''' Block is the only String member in PL1 and is filled from the last setter argument, d14.
        ''' </summary>
        Public Block As String
        ' 全ての変数の値をセットする
        Public Sub setPL1(ByVal n As String, ByVal d1 As Double, ByVal d2 As Double, ByVal d3 As Double, ByVal d4 As Double, ByVal d5 As Double, ByVal d6 As Double, ByVal d7 As Double, ByVal d8 As Double, ByVal d9 As Double, ByVal d10 As Double, ByVal d11 As Double, ByVal d12 As Double, ByVal d13 As Double, ByVal d14 As String)
            Name = n
            B = d1
            H = d2
            T = d3
            b1 = d4
            b2 = d5
            b3 = d6
            b4 = d7
            h1 = d8
            h2 = d9
            h3 = d10
            Conc = d11
            Waku = d12
            Kiso = d13
            Block = d14
        End Sub
    End Structure
    Private Structure PL2
        ' 変数を初期化
        Public Name As String
        Public B, H, T, b1, b2, b3, b4, h1, h2, h3, Conc, Waku, Kiso As Double
        ''' <summary>
        ''' PL2 has the same fields and setter order as PL1, with Block again taken from d14.
        ''' </summary>
        Public Block As String
        ' 全ての変数の値をセットする
        Public Sub setPL2(ByVal n As String, ByVal d1 As Double, ByVal d2 As Double, ByVal d3 As Double, ByVal d4 As Double, ByVal d5 As Double, ByVal d6 As Double, ByVal d7 As Double, ByVal d8 As Double, ByVal d9 As Double, ByVal d10 As Double, ByVal d11 As Double, ByVal d12 As Double, ByVal d13 As Double, ByVal d14 As String)
            Name = n
            B = d1
            H = d2
            T = d3
            b1 = d4
            b2 = d5
            b3 = d6
            b4 = d7
            h1 = d8
            h2 = d9
            h3 = d10
            Conc = d11
            Waku = d12
            Kiso = d13
            Block = d14
        End Sub
    End Structure
#End Region
#End Region

End Class
