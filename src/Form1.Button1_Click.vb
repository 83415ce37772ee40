Imports System.Math
Imports Microsoft.VisualBasic.FileIO
Imports System.Data.OleDb
Partial Public Class Form1
    Inherits System.Windows.Forms.Form
#Region "初期設定"
    ''' <summary>
    ''' Writes tani.dxf for the product chosen by Syur (type) and Syur2 (size), with Syur3 picking
    ''' the kerb stone where one is used. The steps run in a fixed order on one file handle: header
    ''' sections, start of ENTITIES, scale text, one product block, then the closing records.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim conn As New OleDbConnection
        '接続オブジェクト
        Dim cmd1 As New OleDbCommand
        '  SQL文実行オブジェクト
        Dim d As String
        ' Each local has the same name as its type, and inside this sub the name refers to the
        ' local. So a call such as Pu1.setPu1 and a read such as Pu1.a both use this variable. The
        ' fields are read right after each size chain whether or not a branch matched, so a Syur2
        ' outside the listed sizes leaves them as the declaration set them.
        Dim Pu1 As Pu1
        Dim CBX As CBX
        Dim P2RC As P2RC
        Dim P2PC As P2PC
        Dim P4 As P4
        Dim PL1 As PL1
        Dim PL2 As PL2
        ' Unlike the other locals, stone is named apart from its type Blk. Types 5, 14, 15 and 16
        ' fill it with setStone: the first three pick by Syur3 and type 16 picks by Syur2. Each of
        ' these blocks copies its a, b, h, r and L into shared fields straight after.
        Dim stone As Blk
        Dim Pu2 As Pu2
        Dim Pu3 As Pu3
        Dim DoA As DoA
        Dim DoB As DoB
        Dim Un As Un
        Dim P1RC As P1RC
        Dim P3 As P3
        Dim P1PC As P1PC

        'DXFファイルへ書きこみ開始!!
        fileno = FreeFile()
        ' The name has no folder, so the file is written to the current working directory, and
        ' Output mode replaces any earlier tani.dxf. fileno is not declared here and must stay
        ' open until FileClose at the end, because every writer in between uses it.
        FileOpen(fileno, "tani.dxf", OpenMode.Output)
        'ヘッダー情報
        Yasen = 2
        ' DXF is written as pairs of lines: a group code, then its value. Group code 0 followed by
        ' SECTION opens a section.
        PrintLine(fileno, 0)
        PrintLine(fileno, "SECTION")
        ' MAKELINETYPE, MakeLayer and MakeStyle share fileno and write in call order, so their
        ' output follows the SECTION line in this order. Another header routine would have to be
        ' called here, before the ENDSEC that closes the section.
        MAKELINETYPE()
        MakeLayer()
        MakeStyle()
        ' This closes the section opened above, after the line type, layer and style routines have
        ' written into it. ENTITIES must not start until it is closed.
        PrintLine(fileno, 0)
        PrintLine(fileno, "ENDSEC")
        PrintLine(fileno, 0)
        PrintLine(fileno, "SECTION")
        ' Group code 2 carries the section's name, so this pair names the section ENTITIES.
        ' Everything written from here on belongs to it until the single ENDSEC near the end.
        PrintLine(fileno, 2)
        PrintLine(fileno, "ENTITIES")
        ' Every DXF record starts with group code 0. This line opens the first entity, so the next
        ' thing written must be an entity type name.
        PrintLine(fileno, 0)


        ' layer0 is called with D-TTL-TXT just before the scale text and with D-STR just after it,
        ' and no other layer0 call appears in this sub. So whatever layer0 records is in force for
        ' the scale text only, and every later write happens after the D-STR call.
        layer0("D-TTL-TXT")

        ' Val reads only the leading number. "50" gives 50, "1:50" gives 1, and empty or
        ' non-numeric text gives 0. Scal must be set before any dimension below is divided by it.
        Scal = Val(TextBox4.Text)
        ' style is set here for the scale text. The main titles pass style as it stands at that
        ' point, while each legend sets it back to KANJI just before its own Titles2 call.
        style = "KANJI"

        ' A scale of 0 would make every "/ Scal" below a division by zero, so 0 falls back to
        ' 1:20.
        If Scal = 0 Then Scal = 20
        ' Titles2 receives Heights, not mojisize, so each block assigns both in turn; setting only
        ' mojisize would leave the text at whatever Heights held. Both are set again on every
        ' click, so a size from an earlier click never carries into the scale text.
        mojisize = 2.5
        Heights = mojisize

        d = "縮尺　s=1:" & Str(Scal)
        ' Types 2 and 3 place the scale text 10 units further right than the other types.
        If Syur = 2 Or Syur = 3 Then
            Titles2(150, 262.5, 160, 145, Heights, kaku, d, style, OrgX, OrgY)
        Else
            Titles2(140, 262.5, 150, 145, Heights, kaku, d, style, OrgX, OrgY)
        End If
        layer0("D-STR")
        Mojis = 40


        i = 0
        i = i + 1
        ' For these types the message is shown and End stops the program at once. FileClose is
        ' never reached, so tani.dxf keeps only the header and scale text written so far.
        If Syur = 2 Or Syur = 5 Or Syur = 8 Or Syur = 9 Or Syur = 10 Or Syur = 11 Or Syur = 12 Or Syur = 15 Then
            ' MessageBox.Show is modal, so End runs only after the user closes the box. Until then
            ' the file stays open with the partly written tani.dxf.
            MessageBox.Show("フリー版では使えません。")
            End
        End If
        ' Each type block follows the same order: frame, table lookup by Syur2, each dimension
        ' divided by Scal into drawing units, quantity routine, foundation sizes, drawing routine,
        ' then the title and legend text. A Syur2 outside a block's listed sizes calls no set
        ' routine.
        If Syur = 1 Then
            ' waku is the first call in this block and runs before the size lookup. The frame is
            ' therefore written ahead of the product entities whatever Syur2 is, even when no size
            ' matches.
            Call waku()
            If Syur2 = 1 Then
                ' The ten branches test different Syur2 values, so at most one of them runs. Each
                ' passes a name text and the size's dimensions in table units; the title and CMD
                ' both take the name back through Pu1.Name.
                Call Pu1.setPu1("150", 150, 140, 150, 30, 35, 35, 160, 30)
            End If
            If Syur2 = 2 Then
                Call Pu1.setPu1("180", 180, 170, 180, 35, 40, 40, 190, 50)
            End If
            If Syur2 = 3 Then
                Call Pu1.setPu1("240", 240, 220, 240, 45, 50, 50, 240, 50)
            End If
            If Syur2 = 4 Then
                Call Pu1.setPu1("300A", 300, 260, 240, 50, 60, 60, 300, 50)
            End If
            If Syur2 = 5 Then
                Call Pu1.setPu1("300B", 300, 260, 300, 50, 60, 60, 300, 50)
            End If
            If Syur2 = 6 Then
                Call Pu1.setPu1("300C", 300, 260, 360, 50, 60, 65, 300, 50)
            End If
            If Syur2 = 7 Then
                Call Pu1.setPu1("360A", 360, 310, 300, 50, 65, 65, 360, 50)
            End If
            If Syur2 = 8 Then
                Call Pu1.setPu1("360B", 360, 310, 360, 50, 65, 65, 360, 50)
            End If
            If Syur2 = 9 Then
                Call Pu1.setPu1("450", 450, 400, 450, 55, 70, 70, 430, 70)
            End If
            If Syur2 = 10 Then
                Call Pu1.setPu1("600", 600, 540, 600, 70, 80, 80, 600, 70)
            End If
            ' Table values are divided by Scal to get drawing lengths. At 1:20 a width of 300
            ' becomes 15.
            a1 = Pu1.a / Scal
            b1 = Pu1.b / Scal
            c1 = Pu1.c / Scal
            d1 = Pu1.d / Scal
            e1 = Pu1.e / Scal
            f1 = Pu1.f / Scal
            g1 = Pu1.g / Scal
            ' R1 gets the scaled R here. Type 5 fills R1 from the stone unscaled and type 16 fills
            ' it from the stone scaled, so its unit depends on which block ran.
            R1 = Pu1.R / Scal
            ' b7 must hold the scaled base width before Suryo2 and the foundation line below read
            ' it.
            b7 = g1
            ' CMD takes the chosen name followed by a fixed message. Every block sets it after its
            ' table lookup and before its quantity or drawing routine runs, so any routine called
            ' later in the block sees this click's value.
            CMD = Pu1.Name & "が選択されました。"
            ' Suryo2 is the only call between the scaled dimensions and the reads of Kisohaba,
            ' Kisoatu and Morutaruatu. Those three are then divided by Scal, so they are treated
            ' as table units like the values from setPu1. Each channel block follows the same
            ' order after its own quantity routine.
            Call Suryo2()
            Bg = (Kisohaba / Scal - b7) / 2 / Scal
            ' Hg is Kisoatu in drawing units. A Kisoatu of 100 at 1:20 gives Hg = 5, and at 1:50
            ' gives 2.
            Hg = Kisoatu / Scal
            Hmort = Morutaruatu / Scal
            ' Pu11 takes no arguments, so everything it draws must already be in the shared
            ' fields. Calling it before a1 to R1, Bg, Hg and Hmort are set would draw with values
            ' left from the previous click or from another type.
            Call Pu11()

            ' org(0, 0) runs after the drawing routine and just before the titles, which are all
            ' passed OrgX and OrgY. Moving a title call ahead of it would hand that call whatever
            ' OrgX and OrgY the drawing routine left.
            Call org(0, 0)
            ' The titles use height 3, larger than the 2.5 of the scale text. The centring below
            ' depends on this value: each character counts as 3 wide for the title and 1.5 wide
            ' for the legend.
            mojisize = 3
            Heights = mojisize
            ' Math.Round turns the scaled value back into the table figure for the title, because
            ' dividing by Scal and multiplying again can leave a floating-point remainder.
            d = "Ｕ型側溝" & Pu1.Name & "(B" & Trim(Math.Round(a1 * Scal, 0)) & "-H" & Trim(Math.Round(c1 * Scal, 0)) & ")"

            ' This centres the title on x = 105, taking each character as Heights wide. At height
            ' 3, a 20-character title starts at 105 - 30 = 75.
            x1 = 105 - Heights * Len(d) / 2
            ' The title is written at y = 262.5, the same y as the scale text. Its second point
            ' stays at x = 111 whatever x1 comes to.
            Titles2(x1, 262.5, 111, 262.5, Heights, kaku, d, style, OrgX, OrgY)
            '凡例
            mojisize = 3
            Heights = mojisize
            ' The legend string is built with the same expression as the title, so both show the
            ' same name and the same B and H figures. An edit to one must be repeated in the other
            ' to keep them equal.
            d = "Ｕ型側溝" & Pu1.Name & "(B" & Trim(Math.Round(a1 * Scal, 0)) & "-H" & Trim(Math.Round(c1 * Scal, 0)) & ")"
            ' Every block uses y = 95.5 for its legend, so the legends of all types sit on the
            ' same line.
            y1 = 95.5

            ' This centres the legend on x = 95, taking each character as 1.5 wide, half of the
            ' height 3. A 20-character legend starts at 95 - 15 = 80.
            x1 = 95 - Heights * Len(d) / 2 / 2
            ' kaku is set to 0 only here, after the main title has already been written with
            ' whatever value kaku held before.
            kaku = 0
            style = "KANJI"
            ' The legend's second point is x1 + 10 at the same y, so it moves with the centred
            ' start. The title's second point, by contrast, stays at 111.
            Titles2(x1, y1, x1 + 10, y1, Heights, kaku, d, style, OrgX, OrgY)
        End If
        If Syur = 2 Then
            Call waku()
            If Syur2 = 1 Then
                ' Eight PU2 sizes are listed, and at most one branch runs. Each call passes a name
                ' text and twelve numbers, and the twelve fields read back below are scaled into
                ' b1 to h6, b and H.
                Call Pu2.setPu2("250", 450, 40, 55, 230, 55, 300, 50, 90, 120, 20, 250, 250)
            End If
            If Syur2 = 2 Then
                Call Pu2.setPu2("300A", 500, 40, 55, 280, 60, 360, 50, 95, 120, 20, 300, 300)
            End If
            If Syur2 = 3 Then
                Call Pu2.setPu2("300B", 500, 40, 55, 270, 65, 360, 55, 95, 120, 20, 300, 400)
            End If
            If Syur2 = 4 Then
                Call Pu2.setPu2("300C", 500, 40, 55, 260, 70, 360, 60, 95, 120, 20, 300, 500)
            End If
            If Syur2 = 5 Then
                Call Pu2.setPu2("400A", 600, 40, 55, 370, 65, 460, 55, 110, 135, 20, 400, 400)
            End If
            If Syur2 = 6 Then
                Call Pu2.setPu2("400B", 600, 40, 55, 360, 70, 460, 60, 110, 135, 20, 400, 500)
            End If
            If Syur2 = 7 Then
                Call Pu2.setPu2("500A", 720, 45, 60, 460, 70, 560, 60, 125, 150, 20, 500, 500)
            End If
            If Syur2 = 8 Then
                Call Pu2.setPu2("500B", 720, 45, 60, 450, 75, 560, 65, 125, 150, 20, 500, 600)
            End If
            b1 = Pu2.ad / Scal
            b3 = Pu2.d / Scal
            b4 = Pu2.dd / Scal
            b5 = Pu2.b / Scal
            b6 = Pu2.e / Scal
            ' b7 takes the scaled bd. The Bg line below subtracts b7 from the scaled foundation
            ' width, so b7 must be set before Bg is worked out.
            b7 = Pu2.bd / Scal
            h1 = Pu2.f / Scal
            h2 = Pu2.t / Scal
            h4 = Pu2.td / Scal
            h6 = Pu2.H / Scal
            ' b and H keep the scaled a and c so the title can multiply them back. An a of 300 at
            ' 1:20 gives b = 15, and Math.Round(15 * 20, 0) puts B300 in the title.
            b = Pu2.a / Scal
            H = Pu2.c / Scal
            CMD = Pu2.Name & "が選択されました。"
            ' Suryo3 is called after every scaled value and CMD are set and before the foundation
            ' sizes are read. This is the same place Suryo2 takes in type 1.
            Call Suryo3()
            ' Bg is half the foundation width left on each side of the base width, in drawing
            ' units. A foundation width of 600 at 1:20 is 30, so with b7 = 25, Bg is (30 - 25) / 2
            ' = 2.5.
            Bg = (Kisohaba / Scal - b7) / 2
            Hg = Kisoatu / Scal
            Hmort = Morutaruatu / Scal
            ' Pu21 runs after Bg, Hg and Hmort are set, so the foundation it works from uses this
            ' click's values rather than those of an earlier one.
            Call Pu21()

            Call org(0, 0)
            mojisize = 3
            Heights = mojisize
            ' Unlike type 1, a space sits between the type text and Name. The B and H figures come
            ' from b and H rather than a1 and c1.
            d = "歩道用落蓋式側溝PU2" & " " & Pu2.Name & "(B" & Trim(Math.Round(b * Scal, 0)) & "-H" & Trim(Math.Round(H * Scal, 0)) & ")"
            ' Centring uses the full string length, so the space and brackets count too. A
            ' 24-character title at height 3 starts at 105 - 36 = 69.
            x1 = 105 - Heights * Len(d) / 2

            Titles2(x1, 262.5, 111, 262.5, Heights, kaku, d, style, OrgX, OrgY)
            '凡例
            mojisize = 3
            Heights = mojisize
            d = "歩道用落蓋式側溝PU2" & " " & Pu2.Name & "(B" & Trim(Math.Round(b * Scal, 0)) & "-H" & Trim(Math.Round(H * Scal, 0)) & ")"
            y1 = 95.5

            x1 = 95 - Heights * Len(d) / 2 / 2
            kaku = 0
            style = "KANJI"
            Titles2(x1, y1, x1 + 10, y1, Heights, kaku, d, style, OrgX, OrgY)
        End If
        If Syur = 3 Then
            Call waku()
            If Syur2 = 1 Then
                Call Pu3.setPu3("250", 460, 45, 55, 230, 65, 300, 65, 90, 120, 30, 250, 395)
            End If

            If Syur2 = 2 Then
                Call Pu3.setPu3("300A", 520, 50, 55, 280, 70, 360, 70, 95, 140, 30, 300, 300)
            End If

            If Syur2 = 3 Then
                Call Pu3.setPu3("400A", 630, 55, 55, 370, 70, 430, 70, 110, 140, 40, 400, 400)
            End If

            If Syur2 = 4 Then
                Call Pu3.setPu3("500A", 750, 60, 60, 460, 80, 540, 80, 125, 155, 40, 500, 500)
            End If
            ' The assignments match the PU2 block field for field and fill the same variables. A
            ' field added to one of the two types must therefore be scaled in both blocks.
            b1 = Pu3.ad / Scal
            b3 = Pu3.d / Scal
            b4 = Pu3.dd / Scal
            b5 = Pu3.b / Scal
            b6 = Pu3.e / Scal
            b7 = Pu3.bd / Scal
            h1 = Pu3.f / Scal
            h2 = Pu3.t / Scal
            h4 = Pu3.td / Scal
            h6 = Pu3.H / Scal
            b = Pu3.a / Scal
            H = Pu3.c / Scal
            CMD = Pu3.Name & "が選択されました。"
            ' Suryo3 is shared with PU2. Both types fill the same b and h variables before calling
            ' it.
            Call Suryo3()
            Bg = (Kisohaba / Scal - b7) / 2
            Hg = Kisoatu / Scal
            Hmort = Morutaruatu / Scal
            ' VB names ignore case, so PU21 is the same routine as Pu21 above. PU3 is drawn by the
            ' PU2 drawing code, using its own dimensions placed in the same variables.
            Call PU21()
            Call org(0, 0)
            mojisize = 3
            Heights = mojisize
            ' The fixed suffix inside the bracket makes this title longer than PU2's. Each extra
            ' character moves x1 1.5 units left at height 3, so five more characters shift it 7.5
            ' units.
            d = "車道用落蓋式側溝PU3" & " " & Pu3.Name & "(B" & Trim(Math.Round(b * Scal, 0)) & "-H" & Trim(Math.Round(H * Scal, 0)) & " 縦断T-25" & ")"
            x1 = 105 - Heights * Len(d) / 2

            Titles2(x1, 262.5, 111, 262.5, Heights, kaku, d, style, OrgX, OrgY)
            '凡例
            mojisize = 3
            Heights = mojisize
            d = "車道用落蓋式側溝PU3" & " " & Pu3.Name & "(B" & Trim(Math.Round(b * Scal, 0)) & "-H" & Trim(Math.Round(H * Scal, 0)) & " 縦断T-25" & ")"
            y1 = 95.5

            x1 = 95 - Heights * Len(d) / 2 / 2
            kaku = 0
            style = "KANJI"
            Titles2(x1, y1, x1 + 10, y1, Heights, kaku, d, style, OrgX, OrgY)
        End If
        If Syur = 4 Then
            Call waku()
            If Syur2 = 1 Then
                ' Eleven DOA sizes are listed, and at most one branch runs. Each call has a name
                ' text and thirteen numbers, read back below as a to k, H, R2 and R1.
                Call DoA.setDoA("200", 200, 290, 200, 45, 65, 65, 200, 45, 120, 210, 330, 100, 30)
            End If
            If Syur2 = 2 Then
                Call DoA.setDoA("250", 250, 340, 250, 45, 65, 65, 200, 70, 145, 235, 380, 125, 30)
            End If
            If Syur2 = 3 Then
                Call DoA.setDoA("300A", 300, 400, 300, 50, 70, 70, 300, 50, 170, 270, 440, 150, 30)
            End If
            If Syur2 = 4 Then
                Call DoA.setDoA("300B", 300, 410, 400, 55, 70, 70, 300, 55, 170, 370, 540, 150, 30)
            End If
            If Syur2 = 5 Then
                Call DoA.setDoA("350", 350, 460, 350, 55, 80, 80, 300, 80, 190, 320, 510, 175, 30)
            End If
            If Syur2 = 6 Then
                Call DoA.setDoA("400A", 400, 510, 400, 55, 90, 90, 300, 105, 220, 360, 580, 200, 30)
            End If
            If Syur2 = 7 Then
                Call DoA.setDoA("400B", 400, 510, 500, 55, 90, 90, 300, 105, 220, 460, 680, 200, 30)
            End If
            If Syur2 = 8 Then
                Call DoA.setDoA("400C", 400, 510, 600, 55, 90, 90, 300, 105, 220, 560, 780, 200, 30)
            End If
            If Syur2 = 9 Then
                Call DoA.setDoA("500A", 500, 620, 500, 60, 100, 100, 400, 110, 300, 400, 700, 250, 30)
            End If
            If Syur2 = 10 Then
                Call DoA.setDoA("500B", 500, 620, 600, 60, 100, 100, 400, 110, 300, 500, 800, 250, 30)
            End If
            If Syur2 = 11 Then
                Call DoA.setDoA("600A", 600, 720, 600, 60, 110, 110, 450, 135, 310, 500, 810, 300, 30)
            End If
            ' DOA uses its own a2 to k2 set rather than the a1 or b1 sets of the other types.
            ' Values an earlier drawing left in those other variables stay as they were.
            a2 = DoA.a / Scal
            b2 = DoA.b / Scal
            c2 = DoA.c / Scal
            d2 = DoA.d / Scal
            e2 = DoA.e / Scal
            f2 = DoA.f / Scal
            g2 = DoA.g / Scal
            ' h2 here holds DoA's H. Other types put other values in h2, so it means this only
            ' inside this block.
            h2 = DoA.H / Scal
            i2 = DoA.i / Scal
            j2 = DoA.j / Scal
            k2 = DoA.k / Scal
            ' DoA's R2 goes to r2 and its R1 goes to rr.
            r2 = DoA.R2 / Scal
            rr = DoA.R1 / Scal
            CMD = DoA.Name & "が選択されました。"
            ' Suryo4 runs after all thirteen scaled DOA values are in place and before the
            ' foundation sizes are read.
            Call Suryo4()
            ' In this type, the half width is taken from g2, the scaled DoA g.
            Bg = (Kisohaba / Scal - g2) / 2
            Hg = Kisoatu / Scal
            Hmort = Morutaruatu / Scal
            Call DoA1()

            Call org(0, 0)
            mojisize = 3
            Heights = mojisize
            ' The B and H figures come from a2 and c2 rounded back to table units. They therefore
            ' follow DoA.a and DoA.c for the chosen size.
            d = "管渠型側溝DOA" & " " & DoA.Name & "(B" & Trim(Math.Round(a2 * Scal, 0)) & "-H" & Trim(Math.Round(c2 * Scal, 0)) & ")"

            x1 = 105 - Heights * Len(d) / 2
            Titles2(x1, 262.5, 111, 262.5, Heights, kaku, d, style, OrgX, OrgY)
            '凡例
            mojisize = 3
            Heights = mojisize
            d = "管渠型側溝DOA" & " " & DoA.Name & "(B" & Trim(Math.Round(a2 * Scal, 0)) & "-H" & Trim(Math.Round(c2 * Scal, 0)) & ")"
            y1 = 95.5

            x1 = 95 - Heights * Len(d) / 2 / 2
            kaku = 0
            style = "KANJI"
            Titles2(x1, y1, x1 + 10, y1, Heights, kaku, d, style, OrgX, OrgY)
        End If
        If Syur = 5 Then
            Call waku()
            If Syur2 = 1 Then
                ' Ten DOB sizes are listed, and at most one branch runs. Each call has a name text
                ' and fourteen numbers, read back below as a to k together with dd1, ed and r.
                Call DoB.setDoB("300A", 300, 400, 300, 50, 20, 90, 70, 70, 300, 50, 170, 200, 460, 150)
            End If
            If Syur2 = 2 Then
                Call DoB.setDoB("300B", 300, 410, 400, 55, 25, 90, 70, 70, 300, 55, 170, 300, 560, 150)
            End If
            If Syur2 = 3 Then
                Call DoB.setDoB("350", 350, 460, 350, 55, 25, 95, 70, 70, 300, 80, 180, 240, 515, 175)
            End If
            If Syur2 = 4 Then
                Call DoB.setDoB("400A", 400, 510, 400, 55, 25, 110, 80, 90, 300, 105, 220, 270, 600, 200)
            End If
            If Syur2 = 5 Then
                Call DoB.setDoB("400B", 400, 510, 500, 55, 25, 115, 80, 90, 300, 105, 220, 370, 705, 200)
            End If
            If Syur2 = 6 Then
                Call DoB.setDoB("400C", 400, 510, 600, 55, 25, 115, 80, 90, 300, 105, 220, 470, 805, 200)
            End If
            If Syur2 = 7 Then
                Call DoB.setDoB("500A", 500, 620, 500, 60, 25, 135, 100, 100, 400, 110, 300, 300, 735, 250)
            End If
            If Syur2 = 8 Then
                Call DoB.setDoB("600A", 600, 730, 600, 65, 25, 150, 110, 100, 450, 140, 310, 390, 850, 300)
            End If
            If Syur2 = 9 Then
                Call DoB.setDoB("600B", 600, 730, 700, 65, 25, 150, 110, 100, 450, 140, 310, 490, 950, 300)
            End If
            If Syur2 = 10 Then
                Call DoB.setDoB("600C", 600, 730, 800, 65, 25, 150, 110, 100, 450, 140, 310, 590, 1050, 300)
            End If
            a3 = DoB.a / Scal
            b3 = DoB.b / Scal
            c3 = DoB.c / Scal
            d3 = DoB.d / Scal
            ' dd1 and ed are scaled into d31 and e31, next to d3 and e3. No other block in this
            ' sub fills d31 or e31.
            d31 = DoB.dd1 / Scal
            e3 = DoB.e / Scal
            e31 = DoB.ed / Scal
            f3 = DoB.f / Scal
            g3 = DoB.g / Scal
            h3 = DoB.h / Scal
            i3 = DoB.i / Scal
            j3 = DoB.j / Scal
            k3 = DoB.k / Scal
            r3 = DoB.r / Scal
            ' rr is fixed at 50 table units for every DOB size instead of coming from the table.
            rr = 50 / Scal
            CMD = DoB.Name & "が選択されました。"
            ' For this type, Syur3 1 to 4 are 両面R A to D種 and 5 to 7 are 片面R A to C種. PL1 and PL2
            ' below use different numbers and have no 両面R D種.
            If Syur3 = 1 Then
                ' If Syur3 is outside 1 to 7, none of these branches runs before the stone fields
                ' are copied below.
                Call stone.setStone("両面R　A種", 150, 190, 200, 20, 600)
            End If
            If Syur3 = 2 Then
                Call stone.setStone("両面R　B種", 180, 230, 250, 30, 600)
            End If
            If Syur3 = 3 Then
                Call stone.setStone("両面R　C種", 180, 240, 300, 30, 600)
            End If
            If Syur3 = 4 Then
                Call stone.setStone("両面R　D種", 180, 250, 350, 30, 600)
            End If
            If Syur3 = 5 Then
                Call stone.setStone("片面R　A種", 150, 170, 200, 20, 600)
            End If
            If Syur3 = 6 Then
                Call stone.setStone("片面R　B種", 180, 205, 250, 30, 600)
            End If
            If Syur3 = 7 Then
                Call stone.setStone("片面R　C種", 180, 210, 300, 30, 600)
            End If

            ' The stone values are kept in table units here, not divided by Scal, unlike type 16.
            a1 = stone.a
            b1 = stone.b
            h1 = stone.h
            R1 = stone.r
            L1 = stone.L
            namae = stone.Name
            ' Suryo5 runs once the scaled DOB values and the stone values are both in place. At
            ' this point a1, b1, h1, R1 and L1 hold the stone in table units, not the scaled Pu1
            ' values type 1 puts there.
            Call Suryo5()
            Bg = (Kisohaba / Scal - g2) / 2
            Hg = Kisoatu / Scal
            Hmort = Morutaruatu / Scal
            ' DoB1 takes no arguments, so it is called only after rr, the stone values, Bg, Hg and
            ' Hmort are all set.
            Call DoB1()

            Call org(0, 0)
            mojisize = 3
            Heights = mojisize
            ' As with DOA, the B and H figures are rebuilt from the scaled a3 and c3 with
            ' Math.Round.
            d = "管渠型側溝DOB" & " " & DoB.Name & "(B" & Trim(Math.Round(a3 * Scal, 0)) & "-H" & Trim(Math.Round(c3 * Scal, 0)) & ")"
            x1 = 105 - Heights * Len(d) / 2
            Titles2(x1, 262.5, 111, 262.5, Heights, kaku, d, style, OrgX, OrgY)
            '凡例
            mojisize = 3
            Heights = mojisize
            d = "管渠型側溝DOB" & " " & DoB.Name & "(B" & Trim(Math.Round(a3 * Scal, 0)) & "-H" & Trim(Math.Round(c3 * Scal, 0)) & ")"
            y1 = 95.5

            x1 = 95 - Heights * Len(d) / 2 / 2
            kaku = 0
            style = "KANJI"
            Titles2(x1, y1, x1 + 10, y1, Heights, kaku, d, style, OrgX, OrgY)

        End If
        If Syur = 6 Then
            Call waku()
            If Syur2 = 1 Then
                ' Ten sizes are listed, and at most one branch runs. Each call has a name text and
                ' eleven numbers, read back below as bb, d, b, e, g, dd, f, t1, t2, a and c.
                Call Un.setUn("180", 250, 35, 170, 30, 190, 28, 30, 30, 15, 180, 180)
            End If
            If Syur2 = 2 Then
                Call Un.setUn("240", 330, 45, 220, 35, 270, 30, 35, 30, 20, 240, 240)
            End If
            If Syur2 = 3 Then
                Call Un.setUn("300", 400, 50, 260, 40, 316, 35, 40, 35, 20, 300, 300)
            End If
            If Syur2 = 4 Then
                Call Un.setUn("360", 460, 50, 310, 45, 370, 45, 45, 40, 20, 360, 360)
            End If
            If Syur2 = 5 Then
                Call Un.setUn("400", 510, 55, 350, 50, 430, 45, 50, 45, 20, 400, 400)
            End If
            If Syur2 = 6 Then
                Call Un.setUn("450", 560, 55, 400, 50, 470, 45, 50, 45, 20, 450, 450)
            End If
            If Syur2 = 7 Then
                Call Un.setUn("500", 620, 60, 450, 60, 530, 55, 60, 50, 20, 500, 500)
            End If
            If Syur2 = 8 Then
                Call Un.setUn("600", 740, 70, 540, 70, 640, 55, 65, 50, 20, 600, 600)
            End If
            If Syur2 = 9 Then
                Call Un.setUn("700", 860, 80, 640, 80, 750, 70, 80, 50, 30, 700, 700)
            End If
            If Syur2 = 10 Then
                Call Un.setUn("800", 960, 80, 740, 80, 840, 65, 80, 50, 30, 800, 800)
            End If

            b1 = Un.bb / Scal
            b3 = Un.d / Scal
            ' b4 and h2 are set to zero for this shape, so no value left from an earlier drawing
            ' is used in their place.
            b4 = 0 / Scal
            b5 = Un.b / Scal
            b6 = Un.e / Scal
            b7 = Un.g / Scal
            ' b8 takes the scaled dd, and this block is the only one here that sets b8. h5, filled
            ' from t2 two lines below, is likewise set only in this block.
            b8 = Un.dd / Scal
            h1 = Un.f / Scal
            h2 = 0 / Scal
            h4 = Un.t1 / Scal
            h5 = Un.t2 / Scal
            b = Un.a / Scal
            H = Un.c / Scal
            CMD = Un.Name & "が選択されました。"
            ' Type 1 fills a1, c1 and g1 before it calls Suryo2. They are filled here from this
            ' product's width, height and base width so the shared Suryo2 gets this product's
            ' sizes in the same slots.
            a1 = b
            c1 = H
            g1 = b7
            Call Suryo2()
            ' Bg is half of what is left of the scaled foundation width after b7. For example,
            ' Kisohaba 400 at 1:10 with b7 = 30 gives (40 - 30) / 2 = 5.
            Bg = (Kisohaba / Scal - b7) / 2
            Hg = Kisoatu / Scal
            Hmort = Morutaruatu / Scal
            ' Un1 runs after Suryo2 and the foundation values, so the a1, c1 and g1 copies made
            ' above are also in place when it is called.
            Call Un1()

            Call org(0, 0)
            mojisize = 3
            Heights = mojisize
            ' The title figures come from b and H, which this block set from Un.a and Un.c.
            d = "Ｕ型側溝(農業用)" & Un.Name & "(B" & Trim(Math.Round(b * Scal, 0)) & "-H" & Trim(Math.Round(H * Scal, 0)) & ")"
            x1 = 105 - Heights * Len(d) / 2

            Titles2(x1, 262.5, 111, 262.5, Heights, kaku, d, style, OrgX, OrgY)
            '凡例
            mojisize = 3
            Heights = mojisize
            d = "Ｕ型側溝(農業用)" & Un.Name & "(B" & Trim(Math.Round(b * Scal, 0)) & "-H" & Trim(Math.Round(H * Scal, 0)) & ")"
            y1 = 95.5

            x1 = 95 - Heights * Len(d) / 2 / 2
            kaku = 0
            style = "KANJI"
            Titles2(x1, y1, x1 + 10, y1, Heights, kaku, d, style, OrgX, OrgY)
        End If
        If Syur = 7 Then
            Call waku()
            If Syur2 = 1 Then
                ' Nineteen RC sizes are listed, and at most one branch runs. Each call has a name
                ' text and twelve numbers, read back below as eight scaled lengths and four
                ' figures copied as they are.
                Call P1RC.setP1RC("P1 - RC - D200", 200, 27, 504, 140, 100, 150, 400, 600, 0.509, 2.8, 6, 5)
            End If
            If Syur2 = 2 Then
                Call P1RC.setP1RC("P1 - RC - D250", 250, 28, 556, 150, 100, 150, 450, 650, 0.597, 3, 6.5, 5)
            End If
            If Syur2 = 3 Then
                Call P1RC.setP1RC("P1 - RC - D300", 300, 30, 610, 160, 100, 150, 500, 700, 0.688, 3.2, 7, 5)
            End If
            If Syur2 = 4 Then
                Call P1RC.setP1RC("P1 - RC - D350", 350, 32, 664, 170, 100, 150, 550, 750, 0.784, 3.4, 7.5, 5)
            End If

            If Syur2 = 5 Then
                Call P1RC.setP1RC("P1 - RC - D400", 400, 35, 770, 220, 150, 150, 550, 750, 1.048, 4.4, 7.5, 4.1)
            End If
            If Syur2 = 6 Then
                Call P1RC.setP1RC("P1 - RC - D450", 450, 38, 826, 230, 150, 150, 600, 800, 1.171, 4.6, 8, 4.1)
            End If

            If Syur2 = 7 Then
                Call P1RC.setP1RC("P1 - RC - D500", 500, 42, 884, 240, 150, 150, 650, 850, 1.298, 4.8, 8.5, 4.1)
            End If
            If Syur2 = 8 Then
                Call P1RC.setP1RC("P1 - RC - D600", 600, 50, 1000, 260, 150, 150, 750, 950, 1.563, 5.2, 9.5, 4.1)
            End If
            If Syur2 = 9 Then
                Call P1RC.setP1RC("P1 - RC - D700", 700, 58, 1166, 320, 200, 150, 850, 1050, 2.242, 6.4, 10.5, 4.1)
            End If
            If Syur2 = 10 Then
                Call P1RC.setP1RC("P1 - RC - D800", 800, 66, 1282, 340, 200, 150, 950, 1150, 2.587, 6.8, 11.5, 4.1)
            End If
            If Syur2 = 11 Then
                Call P1RC.setP1RC("P1 - RC - D900", 900, 75, 1400, 360, 200, 150, 1050, 1250, 2.947, 7.2, 12.5, 4.1)
            End If
            If Syur2 = 12 Then
                Call P1RC.setP1RC("P1 - RC - D1000", 1000, 82, 1564, 380, 200, 200, 1200, 1400, 3.514, 7.6, 14, 4.1)
            End If
            If Syur2 = 13 Then
                Call P1RC.setP1RC("P1 - RC - D1100", 1100, 88, 1726, 440, 250, 200, 1300, 1500, 4.53, 8.8, 15, 4.1)
            End If
            If Syur2 = 14 Then
                Call P1RC.setP1RC("P1 - RC - D1200", 1200, 95, 1840, 460, 250, 200, 1400, 1600, 4.998, 9.2, 16, 4.1)
            End If
            If Syur2 = 15 Then
                Call P1RC.setP1RC("P1 - RC - D1350", 1350, 103, 2006, 480, 250, 200, 1600, 1800, 5.929, 9.6, 18, 4.1)
            End If
            If Syur2 = 16 Then
                Call P1RC.setP1RC("P1 - RC - D1500", 1500, 112, 2174, 510, 250, 200, 1750, 1950, 6.712, 10.2, 19.5, 4.2)
            End If
            If Syur2 = 17 Then
                Call P1RC.setP1RC("P1 - RC - D1650", 1650, 120, 2390, 580, 300, 200, 1900, 2100, 8.428, 11.6, 21, 4.2)
            End If
            If Syur2 = 18 Then
                Call P1RC.setP1RC("P1 - RC - D1800", 1800, 127, 2554, 610, 300, 200, 2100, 2300, 9.665, 12.2, 23, 4.2)
            End If
            If Syur2 = 19 Then
                Call P1RC.setP1RC("P1 - RC - D2000", 2000, 145, 2790, 640, 300, 200, 2300, 2500, 10.903, 12.8, 25, 4.2)
            End If


            ' The pipe sizes are divided by Scal like the other types. D200 at 1:20 gives d1 = 10.
            d1 = P1RC.D / Scal
            t1 = P1RC.t / Scal
            h11 = P1RC.h1 / Scal
            h22 = P1RC.h2 / Scal
            h33 = P1RC.h3 / Scal
            h44 = P1RC.h4 / Scal
            b11 = P1RC.b1 / Scal
            b22 = P1RC.b2 / Scal
            ' Conc1, Waku1, Kiso1 and Kansu1 are copied as they are, not divided by Scal, because
            ' they are not drawing lengths.
            Conc1 = P1RC.Conc
            Waku1 = P1RC.Waku
            Kiso1 = P1RC.Kiso
            Kansu1 = P1RC.Kansu
            ' As in the other types, CMD is set after all values are copied and before org and the
            ' title.
            CMD = P1RC.Name & "が選択されました。"

            ' Unlike the channel types, no quantity routine and no foundation sizes come between
            ' the table lookup and the title in this block.
            Call org(0, 0)
            ' Str adds a leading space to a positive number and Trim removes it, so the title
            ' reads "P1-RC-D200" with no gap.
            d = "暗渠-パイプカルバート(P1-RC-D" & Trim(Str(d1 * Scal)) & ")"

            ' mojisize and Heights have not been set to 3 yet in this block, so this title is
            ' sized and centred with the 2.5 set at the start of the sub. A 30-character title
            ' starts at 105 - 37.5 = 67.5. The same holds for the pipe and P3/P4 titles below.
            Titles2(105 - Heights * Len(d) / 2, 262.5, 111, 262.5, Heights, kaku, d, style, OrgX, OrgY)
            ' Here the drawing routine runs between the title and the legend. Types 8 and 10 call
            ' theirs after the legend.
            Call P1RC1()
            '凡例

            mojisize = 3
            Heights = mojisize
            ' The diameter is rebuilt as d1 * Scal with no Math.Round, unlike the channel titles.
            ' D1350 at 1:20 gives d1 = 67.5 and the text P1-RC-D1350.
            d = "暗渠-パイプカルバート(P1-RC-D" & Trim(Str(d1 * Scal)) & ")"
            y1 = 95.5

            x1 = 95 - Heights * Len(d) / 2 / 2
            kaku = 0
            style = "KANJI"
            Titles2(x1, y1, x1 + 10, y1, Heights, kaku, d, style, OrgX, OrgY)
        End If
        If Syur = 8 Then
            Call waku()
            If Syur2 = 1 Then
                ' Thirteen PC sizes are listed, starting at D500, in the same twelve-value form as
                ' the RC table of type 7.
                Call P1PC.setP1PC("P1 - PC - D500", 500, 65, 930, 250, 150, 150, 650, 850, 1.307, 5, 8.5, 2.5)
            End If
            If Syur2 = 2 Then
                Call P1PC.setP1PC("P1 - PC - D600", 600, 69, 1038, 260, 150, 150, 750, 950, 1.551, 5.2, 9.5, 2.5)
            End If
            If Syur2 = 3 Then
                Call P1PC.setP1PC("P1 - PC - D700", 700, 71, 1192, 330, 200, 150, 850, 1050, 2.259, 6.6, 10.5, 2.5)
            End If
            If Syur2 = 4 Then
                Call P1PC.setP1PC("P1 - PC - D800", 800, 75, 1300, 340, 200, 150, 950, 1150, 2.58, 6.8, 11.5, 2.5)
            End If
            If Syur2 = 5 Then
                Call P1PC.setP1PC("P1 - PC - D900", 900, 80, 1410, 360, 200, 150, 1050, 1250, 2.942, 7.2, 12.5, 2.5)
            End If
            If Syur2 = 6 Then
                Call P1PC.setP1PC("P1 - PC - D1000", 1000, 85, 1570, 380, 200, 200, 1200, 1400, 3.511, 7.6, 14, 2.5)
            End If
            If Syur2 = 7 Then
                Call P1PC.setP1PC("P1 - PC - D1100", 1100, 90, 1730, 440, 250, 200, 1300, 1500, 4.528, 8.8, 15, 2.5)
            End If
            If Syur2 = 8 Then
                Call P1PC.setP1PC("P1 - PC - D1200", 1200, 95, 1840, 460, 250, 200, 1400, 1600, 4.998, 9.2, 16, 2.5)
            End If
            If Syur2 = 9 Then
                Call P1PC.setP1PC("P1 - PC - D1350", 1350, 100, 2000, 480, 250, 200, 1600, 1800, 5.933, 9.6, 18, 2.5)
            End If
            If Syur2 = 10 Then
                Call P1PC.setP1PC("P1 - PC - D1500", 1500, 110, 2170, 510, 250, 200, 1750, 1950, 6.715, 10.2, 19.5, 2.5)
            End If
            If Syur2 = 11 Then
                Call P1PC.setP1PC("P1 - PC - D1650", 1650, 120, 2390, 580, 300, 200, 1900, 2100, 8.428, 11.6, 21, 2.5)
            End If
            If Syur2 = 12 Then
                Call P1PC.setP1PC("P1 - PC - D1800", 1800, 125, 2550, 610, 300, 200, 2100, 2300, 9.669, 12.2, 23, 2.5)
            End If
            If Syur2 = 13 Then
                Call P1PC.setP1PC("P1 - PC - D2000", 2000, 135, 2770, 640, 300, 200, 2300, 2500, 10.921, 12.8, 25, 2.5)
            End If


            ' The scaling matches the RC block value for value, so the same d1 to Kansu1 variables
            ' are filled here as in type 7.
            d1 = P1PC.D / Scal
            t1 = P1PC.t / Scal
            h11 = P1PC.h1 / Scal
            h22 = P1PC.h2 / Scal
            h33 = P1PC.h3 / Scal
            h44 = P1PC.h4 / Scal
            b11 = P1PC.b1 / Scal
            b22 = P1PC.b2 / Scal
            Conc1 = P1PC.Conc
            Waku1 = P1PC.Waku
            Kiso1 = P1PC.Kiso
            Kansu1 = P1PC.Kansu
            CMD = P1PC.Name & "が選択されました。"

            Call org(0, 0)
            d = "暗渠-パイプカルバート(P1-PC-D" & Trim(Str(d1 * Scal)) & ")"
            Titles2(105 - Heights * Len(d) / 2, 262.5, 111, 262.5, Heights, kaku, d, style, OrgX, OrgY)
            '凡例
            mojisize = 3
            Heights = mojisize
            d = "暗渠-パイプカルバート(P1-PC-D" & Trim(Str(d1 * Scal)) & ")"
            y1 = 95.5

            x1 = 95 - Heights * Len(d) / 2 / 2
            kaku = 0
            style = "KANJI"
            Titles2(x1, y1, x1 + 10, y1, Heights, kaku, d, style, OrgX, OrgY)

            Call P1PC1()

        End If
        If Syur = 11 Then
            ' Types 11 and 12 draw the frame with waku2 instead of waku.
            Call waku2()
            If Syur2 = 1 Then
                ' Seven sizes are listed, and at most one branch runs. Each call mixes numbers
                ' with text values, and the fields are read back below, some scaled and some
                ' copied as they are.
                Call P3.setP3("P3 - D200", 200, 27, 610, 460, 100, 460, 660, 0, 320, 1.609, 9.2, 6.6, 5, "D13", 6, 0.995, 5.97, "D13", 5, 320, 0.995, 1.592, "D13", 5, 1110, 0.995, 5.522, 13.084)
            End If
            If Syur2 = 2 Then
                Call P3.setP3("P3 - D250", 250, 28, 670, 520, 100, 520, 720, 0, 380, 1.969, 10.4, 7.2, 5, "D13", 6, 0.995, 5.97, "D13", 5, 380, 0.995, 1.891, "D13", 5, 1230, 0.995, 6.119, 13.98)
            End If
            If Syur2 = 3 Then
                Call P3.setP3("P3 - D300", 300, 30, 710, 560, 100, 560, 760, 0, 420, 2.118, 11.2, 7.6, 5, "D13", 6, 0.995, 5.97, "D13", 5, 420, 0.995, 2.09, "D13", 5, 1310, 0.995, 6.517, 14.577)
            End If
            If Syur2 = 4 Then
                Call P3.setP3("P3 - D350", 350, 32, 770, 620, 100, 620, 820, 140, 200, 2.498, 12.4, 8.2, 5, "D13", 8, 0.995, 7.96, "D13", 5, 480, 0.995, 2.388, "D13", 5, 1430, 0.995, 7.114, 17.462)
            End If
            If Syur2 = 5 Then
                Call P3.setP3("P3 - D400", 400, 35, 930, 780, 150, 780, 980, 120, 400, 4.349, 15.6, 9.8, 4.1, "D13", 10, 0.995, 9.95, "D13", 5, 640, 0.995, 3.184, "D13", 5, 1750, 0.995, 8.706, 21.84)
            End If
            If Syur2 = 6 Then
                Call P3.setP3("P3 - D450", 450, 38, 990, 840, 150, 840, 1040, 150, 400, 4.883, 16.8, 10.4, 4.1, "D13", 10, 0.995, 9.95, "D13", 5, 700, 0.995, 3.483, "D13", 5, 1870, 0.995, 9.303, 22.736)
            End If
            If Syur2 = 7 Then
                Call P3.setP3("P3 - D500", 500, 42, 1050, 900, 150, 900, 1100, 180, 400, 5.421, 18, 11, 4.1, "D16", 10, 0.995, 15.6, "D13", 5, 760, 0.995, 3.781, "D13", 5, 1990, 0.995, 9.9, 29.281)
            End If

            d1 = P3.D / Scal
            t1 = P3.t / Scal
            h11 = P3.h1 / Scal
            h22 = P3.h2 / Scal
            h33 = P3.h3 / Scal
            b11 = P3.b1 / Scal
            b22 = P3.b2 / Scal
            ' j and k are scaled into jj and kk. Only the P3 and P4 blocks set these two.
            jj = P3.j / Scal
            kk = P3.k / Scal
            Conc1 = P3.Conc
            Waku1 = P3.Waku
            Kiso1 = P3.Kiso
            Kansu1 = P3.Kansu
            ' The rebar values are copied without dividing by Scal.
            R1d1 = P3.R1d
            R1h1 = P3.R1h
            R1t1 = P3.R1t
            R1w1 = P3.R1w
            R2d1 = P3.R2d
            R2h1 = P3.R2h
            R2l1 = P3.R2l
            R2t1 = P3.R2t
            R2w1 = P3.R2w
            R3d1 = P3.R3d
            R3h1 = P3.R3h
            R3l1 = P3.R3l
            R3t1 = P3.R3t
            R3w1 = P3.R3w
            ' total1 is copied as it is, like the other figures here that are not drawing lengths.
            total1 = P3.total
            CMD = P3.Name & "が選択されました。"

            Call org(0, 0)
            d = "暗渠-パイプカルバート(P3-D" & Trim(Str(d1 * Scal)) & ")"
            Titles2(105 - Heights * Len(d) / 2, 262.5, 111, 262.5, Heights, kaku, d, style, OrgX, OrgY)
            '凡例
            mojisize = 3
            Heights = mojisize
            d = "暗渠-パイプカルバート(P3-D" & Trim(Str(d1 * Scal)) & ")"
            y1 = 95.5

            x1 = 95 - Heights * Len(d) / 2 / 2
            kaku = 0
            style = "KANJI"
            ' No legend Titles2 call follows in this type. d, x1 and y1 still hold the legend text
            ' and position when P31 runs.
            Call P31()

        End If
        If Syur = 12 Then
            Call waku2()
            If Syur2 = 1 Then
                ' Five sizes are listed, from D600 to D1000. Their values are read back below in
                ' the same order as the P3 block, ending with the R2 group and total.
                Call P4.setP4("P4 - D600", 600, 50, 1200, 1000, 150, 1000, 1200, 130, 600, 6.152, 20, 12, 4.1, "D13", 20, 19.9, 19.9, "D13", 10, 2190, 0.995, 21.791, 41.691)
            End If
            If Syur2 = 2 Then
                Call P4.setP4("P4 - D700", 700, 58, 1420, 1220, 200, 1220, 1420, 140, 800, 9.654, 24.4, 14.2, 4.1, "D13", 24, 23.88, 23.88, "D13", 10, 2630, 0.995, 26.169, 50.049)
            End If
            If Syur2 = 3 Then
                Call P4.setP4("P4 - D800", 800, 66, 1540, 1340, 200, 1340, 1540, 0, 1200, 11.134, 26.8, 15.4, 4.1, "D13", 24, 37.44, 37.44, "D13", 10, 2870, 0.995, 28.557, 65.997)
            End If
            If Syur2 = 4 Then
                Call P4.setP4("P4 - D900", 900, 75, 1660, 1460, 200, 1460, 1660, 160, 1000, 12.657, 29.2, 16.6, 4.1, "D13", 28, 43.68, 43.68, "D13", 10, 3110, 0.995, 30.945, 74.625)
            End If
            If Syur2 = 5 Then
                Call P4.setP4("P4 - D1000", 1000, 82, 1780, 1580, 200, 1580, 1780, 120, 1200, 14.323, 31.6, 17.8, 4.1, "D13", 32, 49.92, 49.92, "D13", 10, 3350, 0.995, 33.333, 83.253)
            End If

            d1 = P4.D / Scal
            t1 = P4.t / Scal
            h11 = P4.h1 / Scal
            h22 = P4.h2 / Scal
            h33 = P4.h3 / Scal
            b11 = P4.b1 / Scal
            b22 = P4.b2 / Scal
            jj = P4.j / Scal
            kk = P4.k / Scal
            Conc1 = P4.Conc
            Waku1 = P4.Waku
            Kiso1 = P4.Kiso
            Kansu1 = P4.Kansu
            R1d1 = P4.R1d
            R1h1 = P4.R1h
            R1t1 = P4.R1t
            R1w1 = P4.R1w
            R2d1 = P4.R2d
            R2h1 = P4.R2h
            R2l1 = P4.R2l
            R2t1 = P4.R2t
            R2w1 = P4.R2w
            total1 = P4.total
            CMD = P4.Name & "が選択されました。"

            Call org(0, 0)
            d = "暗渠-パイプカルバート(P4-D" & Trim(Str(d1 * Scal)) & ")"
            Titles2(105 - Heights * Len(d) / 2, 262.5, 111, 262.5, Heights, kaku, d, style, OrgX, OrgY)
            mojisize = 3
            Heights = mojisize
            d = "暗渠-パイプカルバート(P4-D" & Trim(Str(d1 * Scal)) & ")"
            y1 = 95.5

            x1 = 95 - Heights * Len(d) / 2 / 2
            kaku = 0
            style = "KANJI"
            ' As with type 11, d, x1 and y1 hold the legend text and position when P41 runs, and
            ' no legend Titles2 call follows.
            Call P41()


        End If
        If Syur = 9 Then
            Call waku()
            If Syur2 = 1 Then
                ' Nineteen sizes are listed in the same twelve-value form as type 7, and they are
                ' read back into the same d1 to Kansu1 variables.
                Call P2RC.setP2RC("P2 - RC - D200", 200, 27, 504, 230, 100, 150, 500, 700, 0.889, 4.6, 7, 5)
            End If
            If Syur2 = 2 Then
                Call P2RC.setP2RC("P2 - RC - D250", 250, 28, 556, 260, 100, 150, 550, 750, 1.041, 5.2, 7.5, 5)
            End If
            If Syur2 = 3 Then
                Call P2RC.setP2RC("P2 - RC - D300", 300, 30, 610, 280, 100, 150, 600, 800, 1.171, 5.6, 8, 5)
            End If
            If Syur2 = 4 Then
                Call P2RC.setP2RC("P2 - RC - D350", 350, 32, 664, 310, 100, 150, 650, 850, 1.33, 6.2, 7.5, 5)
            End If

            If Syur2 = 5 Then
                Call P2RC.setP2RC("P2 - RC - D400", 400, 35, 770, 390, 150, 150, 700, 900, 1.839, 7.8, 7.5, 4.1)
            End If
            If Syur2 = 6 Then
                Call P2RC.setP2RC("P2 - RC - D450", 450, 38, 826, 420, 150, 150, 750, 950, 2.027, 8.4, 8, 4.1)
            End If

            If Syur2 = 7 Then
                Call P2RC.setP2RC("P2 - RC - D500", 500, 42, 884, 450, 150, 150, 800, 1000, 2.214, 9, 8.5, 4.1)
            End If
            If Syur2 = 8 Then
                Call P2RC.setP2RC("P2 - RC - D600", 600, 50, 1000, 500, 150, 150, 900, 1100, 2.576, 1, 9.5, 4.1)
            End If
            If Syur2 = 9 Then
                Call P2RC.setP2RC("P2 - RC - D700", 700, 58, 1166, 610, 200, 150, 1050, 1250, 3.774, 6.4, 12.2, 4.1)
            End If
            If Syur2 = 10 Then
                Call P2RC.setP2RC("P2 - RC - D800", 800, 66, 1282, 670, 200, 150, 1200, 1400, 4.592, 6.8, 13.4, 4.1)
            End If

            If Syur2 = 11 Then
                Call P2RC.setP2RC("P2 - RC - D900", 900, 75, 1400, 730, 200, 150, 1350, 1550, 5.473, 7.2, 14.6, 4.1)
            End If
            If Syur2 = 12 Then
                Call P2RC.setP2RC("P2 - RC - D1000", 1000, 82, 1564, 790, 200, 200, 1450, 1650, 6.041, 7.6, 15.8, 4.1)
            End If
            If Syur2 = 13 Then
                Call P2RC.setP2RC("P2 - RC - D1100", 1100, 88, 1726, 890, 250, 200, 1600, 1800, 7.821, 8.8, 17.8, 4.1)
            End If
            If Syur2 = 14 Then
                Call P2RC.setP2RC("P2 - RC - D1200", 1200, 95, 1840, 950, 250, 200, 1750, 1950, 8.968, 9.2, 19, 4.1)
            End If
            If Syur2 = 15 Then
                Call P2RC.setP2RC("P2 - RC - D1350", 1350, 103, 2006, 1030, 250, 200, 1900, 2100, 10.031, 9.6, 20.6, 4.1)
            End If
            If Syur2 = 16 Then
                Call P2RC.setP2RC("P2 - RC - D1500", 1500, 112, 2174, 1120, 250, 200, 2100, 2300, 11.71, 10.2, 22.4, 4.2)
            End If
            If Syur2 = 17 Then
                Call P2RC.setP2RC("P2 - RC - D1650", 1650, 120, 2390, 1250, 300, 200, 2350, 2550, 15.253, 11.6, 25, 4.2)
            End If
            If Syur2 = 18 Then
                Call P2RC.setP2RC("P2 - RC - D1800", 1800, 127, 2554, 1330, 300, 200, 2500, 2700, 16.621, 12.2, 26.6, 4.2)
            End If
            If Syur2 = 19 Then
                Call P2RC.setP2RC("P2 - RC - D2000", 2000, 145, 2790, 1450, 300, 200, 2800, 3000, 19.892, 12.8, 29, 4.2)
            End If

            d1 = P2RC.D / Scal
            t1 = P2RC.t / Scal
            h11 = P2RC.h1 / Scal
            h22 = P2RC.h2 / Scal
            h33 = P2RC.h3 / Scal
            h44 = P2RC.h4 / Scal
            b11 = P2RC.b1 / Scal
            b22 = P2RC.b2 / Scal
            Conc1 = P2RC.Conc
            Waku1 = P2RC.Waku
            Kiso1 = P2RC.Kiso
            Kansu1 = P2RC.Kansu
            CMD = P2RC.Name & "が選択されました。"

            Call org(0, 0)
            d = "暗渠-パイプカルバート(P2-RC-D" & Trim(Str(d1 * Scal)) & ")"
            Titles2(105 - Heights * Len(d) / 2, 262.5, 111, 262.5, Heights, kaku, d, style, OrgX, OrgY)
            ' As in type 7, the drawing routine runs between the title and the legend. mojisize
            ' and Heights therefore still hold the 2.5 set at the start of the sub when P2RC1 is
            ' called.
            Call P2RC1()
            '凡例
            mojisize = 3
            Heights = mojisize
            d = "暗渠-パイプカルバート(P2-RC-D" & Trim(Str(d1 * Scal)) & ")"
            y1 = 95.5

            x1 = 95 - Heights * Len(d) / 2 / 2
            kaku = 0
            style = "KANJI"
            Titles2(x1, y1, x1 + 10, y1, Heights, kaku, d, style, OrgX, OrgY)
        End If
        If Syur = 10 Then
            Call waku()
            If Syur2 = 1 Then
                ' Thirteen sizes from D500 to D2000 are listed in the same twelve-value form as
                ' type 9.
                Call P2PC.setP2PC("P2 - PC - D500", 500, 65, 930, 470, 150, 150, 850, 1050, 2.405, 9.4, 10.5, 2.5)
            End If
            If Syur2 = 2 Then
                Call P2PC.setP2PC("P2 - PC - D600", 600, 69, 1038, 520, 150, 150, 950, 1150, 2.794, 10.4, 11.5, 2.5)
            End If
            If Syur2 = 3 Then
                Call P2PC.setP2PC("P2 - PC - D700", 700, 71, 1192, 630, 200, 150, 1050, 1250, 3.755, 12.6, 12.5, 2.5)
            End If
            If Syur2 = 4 Then
                Call P2PC.setP2PC("P2 - PC - D800", 800, 75, 1300, 680, 200, 150, 1200, 1400, 4.568, 13.6, 14, 2.5)
            End If

            If Syur2 = 5 Then
                Call P2PC.setP2PC("P2 - PC - D900", 900, 80, 1410, 730, 200, 150, 1350, 1550, 5.443, 14.6, 15.5, 2.5)
            End If
            If Syur2 = 6 Then
                Call P2PC.setP2PC("P2 - PC - D1000", 1000, 85, 1570, 790, 200, 200, 1450, 1650, 6.021, 15.8, 16.5, 2.5)
            End If

            If Syur2 = 7 Then
                Call P2PC.setP2PC("P2 - PC - D1100", 1100, 90, 1730, 890, 250, 200, 1600, 1800, 7.806, 17.8, 18, 2.5)
            End If
            If Syur2 = 8 Then
                Call P2PC.setP2PC("P2 - PC - D1200", 1200, 95, 1840, 950, 250, 200, 1750, 1950, 8.968, 19, 19.5, 2.5)
            End If
            If Syur2 = 9 Then
                Call P2PC.setP2PC("P2 - PC - D1350", 1350, 100, 2000, 1030, 250, 200, 1900, 2100, 10.058, 20.6, 21, 2.5)
            End If
            If Syur2 = 10 Then
                Call P2PC.setP2PC("P2 - PC - D1500", 1500, 110, 2170, 1120, 250, 200, 2100, 2300, 11.73, 22.4, 23, 2.5)
            End If
            If Syur2 = 11 Then
                Call P2PC.setP2PC("P2 - PC - D1650", 1650, 120, 2390, 1250, 300, 200, 2350, 2550, 15.253, 25, 25.5, 2.5)
            End If
            If Syur2 = 12 Then
                Call P2PC.setP2PC("P2 - PC - D1800", 1800, 125, 2550, 1330, 300, 200, 2500, 2700, 16.644, 26.6, 27, 2.5)
            End If
            If Syur2 = 13 Then
                Call P2PC.setP2PC("P2 - PC - D2000", 2000, 135, 2770, 1450, 300, 200, 2800, 3000, 20.024, 29, 30, 2.5)
            End If
            d1 = P2PC.D / Scal
            t1 = P2PC.t / Scal
            h11 = P2PC.h1 / Scal
            h22 = P2PC.h2 / Scal
            h33 = P2PC.h3 / Scal
            h44 = P2PC.h4 / Scal
            b11 = P2PC.b1 / Scal
            b22 = P2PC.b2 / Scal
            Conc1 = P2PC.Conc
            Waku1 = P2PC.Waku
            Kiso1 = P2PC.Kiso
            Kansu1 = P2PC.Kansu
            CMD = P2PC.Name & "が選択されました。"

            Call org(0, 0)
            d = "暗渠-パイプカルバート(P2-PC-D" & Trim(Str(d1 * Scal)) & ")"
            Titles2(105 - Heights * Len(d) / 2, 262.5, 111, 262.5, Heights, kaku, d, style, OrgX, OrgY)
            mojisize = 3
            Heights = mojisize
            d = "暗渠パイプカルバート(P2-PC-D" & Trim(Str(d1 * Scal)) & ")"
            y1 = 95.5

            x1 = 95 - Heights * Len(d) / 2 / 2
            kaku = 0
            style = "KANJI"
            Titles2(x1, y1, x1 + 10, y1, Heights, kaku, d, style, OrgX, OrgY)
            ' P2PC1 is called last, after the legend, so mojisize and Heights are 3 and kaku is 0
            ' when it runs.
            Call P2PC1()
        End If


        If Syur = 13 Then
            Call waku()

            If Syur2 = 1 Then
                ' Forty-six sizes are listed, and at most one branch runs. Each call has a name
                ' text and nine numbers, read back below as B, B1, H, H1, L, T1, T2, T3 and C.
                Call CBX.setCBX("600×600", 600, 860, 600, 860, 2000, 130, 130, 130, 100)
            End If
            If Syur2 = 2 Then
                Call CBX.setCBX("700×700", 700, 960, 700, 960, 2000, 130, 130, 130, 100)
            End If
            If Syur2 = 3 Then
                Call CBX.setCBX("800×800", 800, 1060, 800, 1060, 2000, 130, 130, 130, 100)
            End If
            If Syur2 = 4 Then
                Call CBX.setCBX("900×600", 900, 1160, 600, 860, 2000, 130, 130, 130, 100)
            End If
            If Syur2 = 5 Then
                Call CBX.setCBX("900×900", 900, 1160, 900, 1160, 2000, 130, 130, 130, 100)
            End If
            If Syur2 = 6 Then
                Call CBX.setCBX("1000×800", 1000, 1260, 800, 1060, 2000, 130, 130, 130, 150)
            End If
            If Syur2 = 7 Then
                Call CBX.setCBX("1000×1000", 1000, 1260, 1000, 1260, 2000, 130, 130, 130, 150)
            End If
            If Syur2 = 8 Then
                Call CBX.setCBX("1000×1500", 1000, 1260, 1500, 1760, 2000, 130, 130, 130, 150)
            End If
            If Syur2 = 9 Then
                Call CBX.setCBX("1100×1100", 1100, 1360, 1100, 1360, 2000, 130, 130, 130, 150)
            End If
            If Syur2 = 10 Then
                Call CBX.setCBX("1200×800", 1200, 1460, 800, 1060, 2000, 130, 130, 130, 150)
            End If
            If Syur2 = 11 Then
                Call CBX.setCBX("1200×1000", 1200, 1460, 1000, 1260, 2000, 130, 130, 130, 150)
            End If
            If Syur2 = 12 Then
                Call CBX.setCBX("1200×1200", 1200, 1460, 1200, 1460, 2000, 130, 130, 130, 150)
            End If
            If Syur2 = 13 Then
                Call CBX.setCBX("1200×1500", 1200, 1460, 1500, 1760, 2000, 130, 130, 130, 150)
            End If
            If Syur2 = 14 Then
                Call CBX.setCBX("1300×1300", 1300, 1560, 1300, 1580, 2000, 140, 140, 130, 150)
            End If
            If Syur2 = 15 Then
                Call CBX.setCBX("1400×1400", 1400, 1660, 1400, 1700, 2000, 150, 150, 130, 150)
            End If
            If Syur2 = 16 Then
                Call CBX.setCBX("1500×1000", 1500, 1780, 1000, 1320, 2000, 160, 160, 140, 150)
            End If
            If Syur2 = 17 Then
                Call CBX.setCBX("1500×1200", 1500, 1780, 1200, 1520, 2000, 160, 160, 140, 150)
            End If
            If Syur2 = 18 Then
                Call CBX.setCBX("1500×1500", 1500, 1780, 1500, 1820, 2000, 160, 160, 140, 150)
            End If
            If Syur2 = 19 Then
                Call CBX.setCBX("1800×1200", 1800, 2100, 1200, 1540, 2000, 170, 170, 150, 150)
            End If
            If Syur2 = 20 Then
                Call CBX.setCBX("1800×1500", 1800, 2100, 1500, 1840, 2000, 170, 170, 150, 150)
            End If
            If Syur2 = 21 Then
                Call CBX.setCBX("1800×1800", 1800, 2100, 1800, 2140, 2000, 170, 170, 150, 150)
            End If
            If Syur2 = 22 Then
                Call CBX.setCBX("2000×1500", 2000, 2320, 1500, 1860, 2000, 180, 180, 160, 200)
            End If
            If Syur2 = 23 Then
                Call CBX.setCBX("2000×1800", 2000, 2320, 1800, 2160, 2000, 180, 180, 160, 200)
            End If
            If Syur2 = 24 Then
                Call CBX.setCBX("2000×2000", 2000, 2320, 2000, 2360, 2000, 180, 180, 160, 200)
            End If
            If Syur2 = 25 Then
                Call CBX.setCBX("2200×1800", 2200, 2560, 1800, 2200, 1500, 200, 200, 180, 200)
            End If
            If Syur2 = 26 Then
                Call CBX.setCBX("2200×2200", 2200, 2560, 2200, 2600, 1500, 200, 200, 180, 200)
            End If
            If Syur2 = 27 Then
                Call CBX.setCBX("2300×1500", 2300, 2660, 1500, 1900, 1500, 200, 200, 180, 200)
            End If
            If Syur2 = 28 Then
                Call CBX.setCBX("2300×1800", 2300, 2660, 1800, 2200, 1500, 200, 200, 180, 200)
            End If
            If Syur2 = 29 Then
                Call CBX.setCBX("2300×2000", 2300, 2660, 2000, 2400, 1500, 200, 200, 180, 200)
            End If
            If Syur2 = 30 Then
                Call CBX.setCBX("2300×2300", 2300, 2660, 2300, 2700, 1500, 200, 200, 180, 200)
            End If
            If Syur2 = 31 Then
                Call CBX.setCBX("2400×2000", 2400, 2780, 2000, 2420, 1500, 210, 210, 190, 200)
            End If
            If Syur2 = 32 Then
                Call CBX.setCBX("2400×2400", 2400, 2780, 2400, 2820, 1500, 210, 210, 190, 200)
            End If
            If Syur2 = 33 Then
                Call CBX.setCBX("2500×1500", 2500, 2900, 1500, 1940, 1500, 220, 220, 200, 200)
            End If
            If Syur2 = 34 Then
                Call CBX.setCBX("2500×1800", 2500, 2900, 1800, 2240, 1500, 220, 220, 200, 200)
            End If
            If Syur2 = 35 Then
                Call CBX.setCBX("2500×2000", 2500, 2900, 2000, 2440, 1500, 220, 220, 200, 200)
            End If
            If Syur2 = 36 Then
                Call CBX.setCBX("2500×2500", 2500, 2900, 2500, 2940, 1500, 220, 220, 200, 200)
            End If
            If Syur2 = 37 Then
                Call CBX.setCBX("2800×1500", 2800, 3240, 1500, 1980, 1000, 240, 240, 220, 200)
            End If
            If Syur2 = 38 Then
                Call CBX.setCBX("2800×2000", 2800, 3240, 2000, 2480, 1000, 240, 240, 220, 200)
            End If
            If Syur2 = 39 Then
                Call CBX.setCBX("2800×2500", 2800, 3240, 2500, 2980, 1000, 240, 240, 220, 200)
            End If
            If Syur2 = 40 Then
                Call CBX.setCBX("2800×2800", 2800, 3240, 2800, 3280, 1000, 240, 240, 220, 200)
            End If
            If Syur2 = 41 Then
                Call CBX.setCBX("3000×1500", 3000, 3480, 1500, 2020, 1000, 260, 260, 240, 300)
            End If
            If Syur2 = 42 Then
                Call CBX.setCBX("3000×2000", 3000, 3480, 2000, 2520, 1000, 260, 260, 240, 300)
            End If
            If Syur2 = 43 Then
                Call CBX.setCBX("3000×2500", 3000, 3480, 2500, 3020, 1000, 260, 260, 240, 300)
            End If
            If Syur2 = 44 Then
                Call CBX.setCBX("3000×3000", 3000, 3480, 3000, 3520, 1000, 260, 260, 240, 300)
            End If
            If Syur2 = 45 Then
                Call CBX.setCBX("3500×2000", 3500, 4000, 2000, 2620, 1000, 310, 310, 250, 300)
            End If
            If Syur2 = 46 Then
                Call CBX.setCBX("3500×2500", 3500, 4000, 2500, 3120, 1000, 310, 310, 250, 300)
            End If
            ' b1 and h1 are used again for the title, so they must stay the scaled B and H. A B of
            ' 2000 at 1:50 gives b1 = 40, and the title shows B2000.
            b1 = CBX.B / Scal
            b11 = CBX.B1 / Scal
            h1 = CBX.H / Scal
            h11 = CBX.H1 / Scal
            ' L1 is scaled here. Types 5, 14 and 15 fill L1 with the stone length in table units
            ' instead.
            L1 = CBX.L / Scal
            t11 = CBX.T1 / Scal
            t22 = CBX.T2 / Scal
            t33 = CBX.T3 / Scal
            cc = CBX.C / Scal
            CMD = CBX.Name & "が選択されました。"

            ' Suryo6 runs after all nine scaled box values are set and before KisoConB, KisoConH,
            ' Kisohaba, Kisoatu and Morutaruatu are read.
            Call Suryo6()
            ' Bc and Bg are the half widths of the base concrete and the crushed stone, in drawing
            ' units: BOX1 draws them from -Bc to Bc and from -Bg to Bg. The box sets no base width
            ' b7 of its own, so the one left by another type must not narrow them.
            Bc = KisoConB / Scal / 2
            ' Hc is KisoConH in drawing units: a KisoConH of 150 at 1:50 gives Hc = 3.
            Hc = KisoConH / Scal
            Bg = Kisohaba / Scal / 2
            Hg = Kisoatu / Scal
            Hmort = Morutaruatu / Scal
            ' BOX1 takes no arguments, so it is called only after Bc, Hc, Bg, Hg and Hmort are all
            ' set.
            Call BOX1()

            Call org(0, 0)
            mojisize = 3
            Heights = mojisize
            d = "ボックスカルバート " & CBX.Name & "(B" & Trim(Math.Round(b1 * Scal, 0)) & "-H" & Trim(Math.Round(h1 * Scal, 0)) & ")"
            x1 = 105 - Heights * Len(d) / 2

            Titles2(x1, 262.5, 111, 262.5, Heights, kaku, d, style, OrgX, OrgY)
            '凡例
            mojisize = 3
            Heights = mojisize
            d = "ボックスカルバート " & CBX.Name & "(B" & Trim(Math.Round(b1 * Scal, 0)) & "-H" & Trim(Math.Round(h1 * Scal, 0)) & ")"
            y1 = 95.5

            x1 = 95 - Heights * Len(d) / 2 / 2
            kaku = 0
            style = "KANJI"
            Titles2(x1, y1, x1 + 10, y1, Heights, kaku, d, style, OrgX, OrgY)
        End If
        If Syur = 14 Then
            Call waku()
            If Syur2 = 1 Then
                ' Nine sizes are listed, three for each height as their name texts show, and the
                ' Syur3 choice below relies on that grouping.
                Call PL1.setPL1("PL1-B500-H150-T150", 500, 150, 150, 715, 150, 15, 815, 200, 60, 370, 0.802, 2.1, 8.15, "A 16.5")
            End If
            If Syur2 = 2 Then
                Call PL1.setPL1("PL1-B500-H150-T200", 500, 150, 200, 715, 150, 15, 815, 200, 110, 420, 1.16, 3.1, 8.15, "A 16.5")
            End If
            If Syur2 = 3 Then
                Call PL1.setPL1("PL1-B500-H150-T250", 500, 150, 250, 715, 150, 15, 815, 200, 160, 470, 1.517, 4.1, 8.15, "A 16.5")
            End If
            If Syur2 = 4 Then
                Call PL1.setPL1("PL1-B500-H200-T150", 500, 200, 150, 750, 180, 20, 850, 250, 60, 420, 0.823, 2.1, 8.5, "B 16.5")
            End If
            If Syur2 = 5 Then
                Call PL1.setPL1("PL1-B500-H200-T200", 500, 200, 200, 750, 180, 20, 850, 250, 110, 470, 1.198, 3.1, 8.5, "B 16.5")
            End If
            If Syur2 = 6 Then
                Call PL1.setPL1("PL1-B500-H200-T250", 500, 200, 250, 750, 180, 20, 850, 250, 160, 520, 1.573, 4.1, 8.5, "B 16.5")
            End If
            If Syur2 = 7 Then
                Call PL1.setPL1("PL1-B500-H250-T150", 500, 250, 150, 755, 180, 25, 855, 300, 60, 470, 0.826, 2.1, 8.55, "C 16.5")
            End If
            If Syur2 = 8 Then
                Call PL1.setPL1("PL1-B500-H250-T200", 500, 250, 200, 755, 180, 25, 855, 300, 110, 520, 1.204, 3.1, 8.55, "C 16.5")
            End If
            If Syur2 = 9 Then
                Call PL1.setPL1("PL1-B500-H250-T250", 500, 250, 250, 755, 180, 25, 855, 300, 160, 570, 1.581, 4.1, 8.55, "C 16.5")
            End If
            ' PL1 fills b1, h1, t1 and the b11 to h33 group. The box and pipe blocks use the same
            ' variable names for their own values.
            b1 = PL1.B / Scal
            h1 = PL1.H / Scal
            t1 = PL1.T / Scal
            b11 = PL1.b1 / Scal
            b22 = PL1.b2 / Scal
            b33 = PL1.b3 / Scal
            b44 = PL1.b4 / Scal
            h11 = PL1.h1 / Scal
            h22 = PL1.h2 / Scal
            h33 = PL1.h3 / Scal
            ' Like the pipe types, these quantities and the block name are copied without dividing
            ' by Scal.
            Conc1 = PL1.Conc
            Waku1 = PL1.Waku
            Kiso1 = PL1.Kiso
            block1 = PL1.Block
            CMD = PL1.Name & "が選択されました。"
            ' Only the PL1 and PL2 blocks set Names, here to the same name text that begins CMD.
            Names = PL1.Name
            ' The PL1 sizes come in groups of three for each height. H150 uses Syur3 4 (片面R A種),
            ' H200 uses 5 (B種) and H250 uses 6 (C種). For example, Syur2 5 gives 片面R B種. Syur3 is
            ' overwritten here and keeps this value after the click.
            If Syur2 = 1 Or Syur2 = 2 Or Syur2 = 3 Then
                Syur3 = 4
            End If
            If Syur2 = 4 Or Syur2 = 5 Or Syur2 = 6 Then
                Syur3 = 5
            End If
            If Syur2 = 7 Or Syur2 = 8 Or Syur2 = 9 Then
                Syur3 = 6
            End If
            ' In PL1 and PL2, Syur3 1 to 3 are 両面R A to C種 and 4 to 6 are 片面R A to C種. This
            ' numbering differs from type 5.
            If Syur3 = 1 Then
                Call stone.setStone("両面R　A種", 150, 190, 200, 20, 600)
            End If
            If Syur3 = 2 Then
                Call stone.setStone("両面R　B種", 180, 230, 250, 30, 600)
            End If
            If Syur3 = 3 Then
                Call stone.setStone("両面R　C種", 180, 240, 300, 30, 600)
            End If
            If Syur3 = 4 Then
                Call stone.setStone("片面R　A種", 150, 170, 200, 20, 600)
            End If
            If Syur3 = 5 Then
                Call stone.setStone("片面R　B種", 180, 205, 250, 30, 600)
            End If
            If Syur3 = 6 Then
                Call stone.setStone("片面R　C種", 180, 210, 300, 30, 600)
            End If
            ' The stone values are kept in table units, not divided by Scal.
            a2 = stone.a
            b2 = stone.b
            h2 = stone.h
            r2 = stone.r
            L1 = stone.L
            namae = stone.Name
            ' Suryo9 is shared with PL2. It runs after Names, namae and the stone values are set.
            Call Suryo9()
            Bc = (KisoConB / Scal - b7) / 2
            ' Only the box block and the two PL blocks set Bc and Hc. After any other type, these
            ' two keep values from an earlier click.
            Hc = KisoConH / Scal
            Bg = (Kisohaba / Scal - b7) / 2
            Hg = Kisoatu / Scal
            Hmort = Morutaruatu / Scal
            ' PL11 is called after the base, crushed stone and mortar sizes are set. At this point
            ' the stone values in a2 to L1 are in table units, while b1 to h33 are scaled.
            Call PL11()
            Call org(0, 0)
            mojisize = 3
            Heights = mojisize
            ' The title uses PL1.Name as it stands, with no figures rebuilt from the scaled
            ' values. It therefore shows whatever name text the chosen size call passed.
            d = "組み合わせL型側溝PL1 (" & PL1.Name & ")"
            x1 = 105 - Heights * Len(d) / 2
            Titles2(x1, 262.5, 111, 262.5, Heights, kaku, d, style, OrgX, OrgY)
            '凡例
            mojisize = 3
            Heights = mojisize
            d = "組み合わせL型側溝PL1 (" & PL1.Name & ")"
            y1 = 95.5

            x1 = 95 - Heights * Len(d) / 2 / 2
            kaku = 0
            style = "KANJI"
            Titles2(x1, y1, x1 + 10, y1, Heights, kaku, d, style, OrgX, OrgY)
        End If
        If Syur = 15 Then
            Call waku()
            If Syur2 = 1 Then
                ' The nine PL2 sizes follow the same grouping as PL1, three per height.
                Call PL2.setPL2("PL2-B500-H150-T150", 500, 150, 150, 830, 150, 15, 930, 200, 60, 370, 0.96, 2.7, 9.3, "A 16.5")
            End If
            If Syur2 = 2 Then
                Call PL2.setPL2("PL2-B500-H150-T200", 500, 150, 200, 830, 150, 15, 930, 200, 110, 420, 1.375, 3.7, 9.3, "A 16.5")
            End If
            If Syur2 = 3 Then
                Call PL2.setPL2("PL2-B500-H150-T250", 500, 150, 250, 830, 150, 15, 930, 200, 160, 470, 1.79, 4.7, 9.3, "A 16.5")
            End If
            If Syur2 = 4 Then
                Call PL2.setPL2("PL2-B500-H200-T150", 500, 200, 150, 870, 180, 20, 970, 250, 60, 420, 0.984, 2.7, 9.7, "B 16.5")
            End If
            If Syur2 = 5 Then
                Call PL2.setPL2("PL2-B500-H200-T200", 500, 200, 200, 870, 180, 20, 970, 250, 110, 470, 1.419, 3.7, 9.7, "B 16.5")
            End If
            If Syur2 = 6 Then
                Call PL2.setPL2("PL2-B500-H200-T250", 500, 200, 250, 870, 180, 20, 970, 250, 160, 520, 1.854, 4.7, 9.7, "B 16.5")
            End If
            If Syur2 = 7 Then
                Call PL2.setPL2("PL2-B500-H250-T150", 500, 250, 150, 880, 180, 25, 980, 300, 60, 470, 0.99, 2.7, 9.8, "C 16.5")
            End If
            If Syur2 = 8 Then
                Call PL2.setPL2("PL2-B500-H250-T200", 500, 250, 200, 880, 180, 25, 980, 300, 110, 520, 1.43, 3.7, 9.8, "C 16.5")
            End If
            If Syur2 = 9 Then
                Call PL2.setPL2("PL2-B500-H250-T250", 500, 250, 250, 880, 180, 25, 980, 300, 160, 570, 1.87, 4.7, 9.8, "C 16.5")
            End If
            b1 = PL2.B / Scal
            h1 = PL2.H / Scal
            t1 = PL2.T / Scal
            b11 = PL2.b1 / Scal
            b22 = PL2.b2 / Scal
            b33 = PL2.b3 / Scal
            b44 = PL2.b4 / Scal
            h11 = PL2.h1 / Scal
            h22 = PL2.h2 / Scal
            h33 = PL2.h3 / Scal
            Conc1 = PL2.Conc
            Waku1 = PL2.Waku
            Kiso1 = PL2.Kiso
            block1 = PL2.Block
            CMD = PL2.Name & "が選択されました。"
            Names = PL2.Name
            ' PL2 uses the 両面R stones: H150 uses 1, H200 uses 2 and H250 uses 3. Syur3 keeps this
            ' value after the click.
            If Syur2 = 1 Or Syur2 = 2 Or Syur2 = 3 Then
                Syur3 = 1
            End If
            If Syur2 = 4 Or Syur2 = 5 Or Syur2 = 6 Then
                Syur3 = 2
            End If
            If Syur2 = 7 Or Syur2 = 8 Or Syur2 = 9 Then
                Syur3 = 3
            End If
            If Syur3 = 1 Then
                Call stone.setStone("両面R　A種", 150, 190, 200, 20, 600)
            End If
            If Syur3 = 2 Then
                Call stone.setStone("両面R　B種", 180, 230, 250, 30, 600)
            End If
            If Syur3 = 3 Then
                Call stone.setStone("両面R　C種", 180, 240, 300, 30, 600)
            End If
            If Syur3 = 4 Then
                Call stone.setStone("片面R　A種", 150, 170, 200, 20, 600)
            End If
            If Syur3 = 5 Then
                Call stone.setStone("片面R　B種", 180, 205, 250, 30, 600)
            End If
            If Syur3 = 6 Then
                Call stone.setStone("片面R　C種", 180, 210, 300, 30, 600)
            End If
            ' As in PL1, the stone is copied into a2 to L1 in table units, after Syur3 has been
            ' set from Syur2 above.
            a2 = stone.a
            b2 = stone.b
            h2 = stone.h
            r2 = stone.r
            L1 = stone.L
            namae = stone.Name
            Call Suryo9()
            Bc = (KisoConB / Scal - b7) / 2
            Hc = KisoConH / Scal
            Bg = (Kisohaba / Scal - b7) / 2
            Hg = Kisoatu / Scal
            Hmort = Morutaruatu / Scal
            ' PL21 runs after Suryo9, the same quantity routine PL1 uses, and after the base,
            ' crushed stone and mortar sizes are set.
            Call PL21()
            Call org(0, 0)
            mojisize = 3
            Heights = mojisize
            d = "組み合わせL型側溝PL2 (" & PL2.Name & ")"
            x1 = 105 - Heights * Len(d) / 2
            Titles2(x1, 262.5, 111, 262.5, Heights, kaku, d, style, OrgX, OrgY)
            '凡例
            mojisize = 3
            Heights = mojisize
            d = "組み合わせL型側溝PL2 (" & PL2.Name & ")"

            y1 = 95.5

            x1 = 95 - Heights * Len(d) / 2 / 2
            kaku = 0
            style = "KANJI"
            Titles2(x1, y1, x1 + 10, y1, Heights, kaku, d, style, OrgX, OrgY)
        End If
        ' This type calls no frame or drawing routine and writes no title here. Only the stone
        ' values and CMD are set.
        If Syur = 16 Then
            ' Here Syur2 picks the stone, using the numbering of type 5: 1 to 4 are 両面R A to D種
            ' and 5 to 7 are 片面R A to C種.
            If Syur2 = 1 Then
                Call stone.setStone("両面R　A種", 150, 190, 200, 20, 600)
            End If
            If Syur2 = 2 Then
                Call stone.setStone("両面R　B種", 180, 230, 250, 30, 600)
            End If
            If Syur2 = 3 Then
                Call stone.setStone("両面R　C種", 180, 240, 300, 30, 600)
            End If

            If Syur2 = 4 Then
                Call stone.setStone("両面R　D種", 180, 250, 350, 30, 600)
            End If
            If Syur2 = 5 Then
                Call stone.setStone("片面R　A種", 150, 170, 200, 20, 600)
            End If
            If Syur2 = 6 Then
                Call stone.setStone("片面R　B種", 180, 205, 250, 30, 600)
            End If
            If Syur2 = 7 Then
                Call stone.setStone("片面R　C種", 180, 210, 300, 30, 600)
            End If
            ' Unlike types 5, 14 and 15, the stone values here are divided by Scal.
            a1 = stone.a / Scal
            b1 = stone.b / Scal
            h1 = stone.h / Scal
            R1 = stone.r / Scal
            L1 = stone.L / Scal
            ' Only CMD takes the stone's name in this block; namae is not set here.
            CMD = stone.Name & "が選択されました。"
        End If


        ' This org call runs on every click, whatever Syur is. For type 16, or for a Syur outside
        ' 1 to 16, it is the only org call.
        Call org(0, 0)


        ' In DXF, ENDSEC needs a group code 0 line before it, and none is written here. The file
        ' is well formed only if the last writer called above leaves a 0 line at the end, as the 0
        ' written after ENTITIES does for the first entity.
        PrintLine(fileno, "ENDSEC")
        PrintLine(fileno, 0)
        ' EOF after the final 0 ends the DXF file.
        PrintLine(fileno, "EOF")
        ' FileClose releases fileno, so the next click's FreeFile can hand out a number again and
        ' FileOpen can reopen tani.dxf.
        FileClose(fileno)
        ' This runs only after FileClose, so green means the file was closed normally. The End
        ' path above never reaches it.
        Button2.BackColor = Color.Green

    End Sub
#End Region



End Class
