' Draws the cross-section of a pipe resting in a concrete cradle on a crushed-stone base, then
' writes the matching quantity table. P2PC1 builds the geometry from shared size fields (d1, t1,
' b11, b22, h11, h22, h44) and stores corner and circle points in shared fields such as x6 to x20
' and y13/y14. The later dimension, label and leader steps read those fields back, so the sections
' must run in their written order. Sizes are held in drawing units (real size divided by Scal) and
' multiplied back by Scal wherever a number is printed. The last step passes base sizes and the
' Conc1, Waku1 and Kansu1 totals to Suryo1, which prints them at fixed sheet positions.
Imports System.Math
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Public Sub P2PC1()
        ' pline/Pointy are 1-based point lists, and each drawing call is told how many leading
        ' entries to read. Later sections overwrite only the slots they need, so stale entries
        ' beyond that count stay in place and are relied on further down.
        Dim pline(30), Pointy(30) As Double
        Dim hline(10, 10) As Double
        Dim haba, mojipos, a1, D As Double
        Dim strs As String
        Dim mojiA, moji6 As Double

        org(105, 150)
        ' Text height is kept in drawing units: for example, Mojis = 2.5 with Scal = 20 gives
        ' 0.125.
        mojisize = Mojis / Scal
        ' oft is a real-unit gap, divided by Scal where it is used, that sets dimension lines off
        ' from the object.
        oft = 20

        Dim h0 As Double
        ' h0 is the outer radius, because the pipe is drawn with inner radius d1/2 and wall
        ' thickness t1.
        h0 = d1 / 2 + t1
        ' h11 is the full height from the base bottom to the pipe top, so a1 is what is left for
        ' the distance from the cradle top up to the pipe centre. Example in real units: h11 =
        ' 1600, h0 = 600, h22 = 400, h44 = 200 gives a1 = 400.
        a1 = h11 - h0 - h22 - h44
        ' D is the half-chord where the outer circle crosses the cradle top. With the example
        ' above, D = √(600² − 400²) ≈ 447.2. It requires |a1| ≤ h0, otherwise Sqrt gets a negative
        ' argument.
        D = Sqrt(h0 ^ 2 - a1 ^ 2)
        '-------------コア作成------------------------
        layer0("D-STR")
        ' The left half of the cradle runs from the axis at y = 0, out to −b11/2, up to the cradle
        ' top h22, then in to the point where the pipe meets it.
        pline(1) = 0
        Pointy(1) = 0
        pline(2) = -b11 / 2
        Pointy(2) = 0
        ' Each corner is copied into a shared field before the next point overwrites the slot,
        ' because the dimension and leader sections read these fields.
        x17 = pline(2)
        y17 = Pointy(2)
        pline(3) = pline(2)
        Pointy(3) = h22
        x15 = pline(3)
        y15 = Pointy(3)
        pline(4) = -D
        Pointy(4) = Pointy(3)
        x6 = pline(4)
        y6 = Pointy(4)
        kakou11(pline, Pointy, 4, Gasou, Thickness, col, OrgX, OrgY)

        ' This mirrors the left side; slot 1 still holds (0, 0) from the first polyline.
        pline(2) = b11 / 2
        Pointy(2) = 0
        x16 = pline(2)
        y16 = Pointy(2)
        pline(3) = pline(2)
        Pointy(3) = h22
        x8 = pline(3)
        y8 = Pointy(3)
        pline(4) = D
        Pointy(4) = Pointy(3)
        x7 = pline(4)
        y7 = Pointy(4)
        kakou11(pline, Pointy, 4, Gasou, Thickness, col, OrgX, OrgY)

        '--------------------------------------
        pline(1) = 0
        ' The pipe centre sits a1 above the cradle top.
        Pointy(1) = h22 + a1
        x1 = pline(1)
        y1 = Pointy(1)
        r2 = d1 / 2 + t1
        en(pline(1), Pointy(1), r2, col, OrgX, OrgY)
        ' y13 is the top of the outer circle and y14 its bottom, since they are one outer diameter
        ' (d1 + 2·t1) apart.
        up = Pointy(1) + d1 / 2 + t1
        y13 = up
        y14 = y13 - (d1 + 2 * t1)
        pline(1) = 0
        Pointy(1) = h22 + a1
        r2 = d1 / 2
        en(pline(1), Pointy(1), r2, col, OrgX, OrgY)
        ' A line joins the two points where the pipe meets the cradle top.
        pline(1) = x6
        Pointy(1) = y6
        pline(2) = x7
        Pointy(2) = y7
        hasen(pline, Pointy, 2, Gasou, Thickness, col, OrgX, OrgY)
        ' The label text is fixed and does not change with a1 or D.
        Titles2((x6 + x7) / 2, y6 - 5, (x6 + x7) / 2 + 10, y6 - 5, mojisize, 0, "180°", "KANJI", OrgX, OrgY)
        '-------------鉄筋作成-------------------------
        org(105, 150)
        ' The base rectangle lies below y = 0, b22 wide and h44 deep, and is closed by repeating
        ' the first point as the fifth. After this call slots 3 and 4 keep its bottom-right and
        ' bottom-left corners, which the bar rows later start from.
        pline(1) = -b22 / 2
        Pointy(1) = 0
        pline(2) = pline(1) + b22
        Pointy(2) = Pointy(1)
        pline(3) = pline(2)
        Pointy(3) = Pointy(2) - h44
        x19 = pline(3)
        y19 = Pointy(3)
        pline(4) = pline(3) - b22
        Pointy(4) = Pointy(3)
        x20 = pline(4)
        y20 = Pointy(4)
        pline(5) = pline(1)
        Pointy(5) = Pointy(1)
        ' lft and down are the base's left edge and bottom, used to place every dimension line
        ' outside the figure.
        lft = pline(1)
        down = Pointy(3)
        rgt = pline(2)
        kakou11(pline, Pointy, 5, Gasou, Thickness, col, OrgX, OrgY)

        '-------------寸法の表示-------------------
        layer0("D-STR-DIM")
        ' Horizontal dimensions are measured in drawing units and printed in real units. Example:
        ' Scal = 20, x20 = −40, x17 = −30 gives "200". The three partial widths share a row
        ' 100/Scal below the base.
        strs = Trim(Str(Abs(x20 - x17) * Scal))
        mojipos = down - 100 / Scal + oft / Scal
        ' This centres the text on the dimension by moving left half the estimated string width
        ' (mojisize per character).
        haba = (x20 + x17) / 2 - mojisize * Len(strs) / 2
        SnpoH(x20, down - oft / Scal, x17, down - oft / Scal, x20, down - 100 / Scal, haba, mojipos, mojisize, strs, "KANJI", Gasou, Thickness, col, OrgX, OrgY)

        strs = Trim(Str(Abs(x17 - x16) * Scal))
        mojipos = down - 100 / Scal + oft / Scal
        haba = (x17 + x16) / 2 - mojisize * Len(strs) / 2
        SnpoH(x17, down - oft / Scal, x16, down - oft / Scal, x17, down - 100 / Scal, haba, mojipos, mojisize, strs, "KANJI", Gasou, Thickness, col, OrgX, OrgY)

        strs = Trim(Str(Abs(x16 - x19) * Scal))
        mojipos = down - 100 / Scal + oft / Scal
        haba = (x16 + x19) / 2 - mojisize * Len(strs) / 2
        SnpoH(x16, down - oft / Scal, x19, down - oft / Scal, x16, down - 100 / Scal, haba, mojipos, mojisize, strs, "KANJI", Gasou, Thickness, col, OrgX, OrgY)

        ' The overall base width goes on a second row, 200/Scal down, so it does not overlap the
        ' partial widths.
        strs = Trim(Str(Abs(x20 - x19) * Scal))
        mojipos = down - 200 / Scal + oft / Scal
        haba = (x20 + x19) / 2 - mojisize * Len(strs) / 2
        SnpoH(x20, down - oft / Scal, x19, down - oft / Scal, x20, down - 200 / Scal, haba, mojipos, mojisize, strs, "KANJI", Gasou, Thickness, col, OrgX, OrgY)

        ' Base thickness and cradle height both sit 200/Scal left of the base. They share that row
        ' because they are stacked end to end.
        strs = Trim(Str(Abs(y20 - y17) * Scal))
        haba = lft - 200 / Scal - oft / Scal
        mojipos = (y20 + y17) / 2 - mojisize * Len(strs) / 2
        SnpoV(lft - oft / Scal, y20, lft - oft / Scal, y17, lft - 200 / Scal, y20, haba, mojipos, mojisize, strs, "KANJI", Gasou, Thickness, col, OrgX, OrgY)

        strs = Trim(Str(Abs(y17 - y15) * Scal))
        haba = lft - 200 / Scal - oft / Scal
        mojipos = (y17 + y15) / 2 - mojisize * Len(strs) / 2
        SnpoV(lft - oft / Scal, y17, lft - oft / Scal, y15, lft - 200 / Scal, y17, haba, mojipos, mojisize, strs, "KANJI", Gasou, Thickness, col, OrgX, OrgY)

        ' This measures from y = 0 to the pipe bottom, y14 = h22 + a1 − h0. The earlier example
        ' gives 400 + 400 − 600 = 200.
        strs = Trim(Str(Abs(y17 - y14) * Scal))
        haba = lft - 100 / Scal - oft / Scal
        mojipos = (y17 + y14) / 2 - mojisize * Len(strs) / 2
        SnpoV(lft - oft / Scal, y17, lft - oft / Scal, y14, lft - 100 / Scal, y17, haba, mojipos, mojisize, strs, "KANJI", Gasou, Thickness, col, OrgX, OrgY)

        ' The outermost vertical dimension runs from the base bottom to the pipe top. By the a1
        ' formula it always equals h11.
        strs = Trim(Str(Abs(y20 - y13) * Scal))
        haba = lft - 300 / Scal - oft / Scal
        mojipos = (y20 + y13) / 2 - mojisize * Len(strs) / 2
        SnpoV(lft - oft / Scal, y20, lft - oft / Scal, y13, lft - 300 / Scal, y20, haba, mojipos, mojisize, strs, "KANJI", Gasou, Thickness, col, OrgX, OrgY)
        '-----------H-TXTの作成--------------------------
        layer0("D-STR-HTXT")
        ' This angle is about 30°, and the one at 207 points the opposite way (about 210°). So the
        ' A and B points lie on one diameter through the pipe centre (x1, y1).
        mojiA = (d1 / 2 + t1) * Cos(0.5235936666666666) + x1
        Dim mojiA2, mojiA3 As Double
        moji6 = (d1 / 2 + t1) * Sin(0.5235936666666666) + y1
        ' The inner-wall point lies on the same 30° ray as the outer one, so the wall-thickness
        ' label lands between the two points.
        mojiA2 = d1 / 2 * Cos(0.5235936666666666) + x1
        mojiA3 = d1 / 2 * Sin(0.5235936666666666) + y1

        Dim mojiB, moji7 As Double
        ' The B points use the angle opposite to A, which keeps the A and B points on one line
        ' through the centre.
        mojiB = (d1 / 2 + t1) * Cos(3.6651556666666667) + x1
        moji7 = (d1 / 2 + t1) * Sin(3.6651556666666667) + y1
        Dim mojiB2, mojiB3 As Double
        mojiB2 = d1 / 2 * Cos(3.6651556666666667) + x1
        mojiB3 = d1 / 2 * Sin(3.6651556666666667) + y1

        ' Four arrows are drawn: both wall thicknesses point outer to inner, and the inner
        ' diameter has arrows at both ends. All four use the same head offsets, and only the sign
        ' of the x-offset changes with direction.
        arrow(mojiA, moji6, mojiA2, mojiA3, -40 * Cos(0.2617968333333333) / Scal, 40 * Sin(0.2617968333333333) / Scal, OrgX, OrgY)
        arrow(mojiA2, mojiA3, mojiB2, mojiB3, 40 * Cos(0.2617968333333333) / Scal, 40 * Sin(0.2617968333333333) / Scal, OrgX, OrgY)
        arrow(mojiB2, mojiB3, mojiA2, mojiA3, -40 * Cos(0.2617968333333333) / Scal, 40 * Sin(0.2617968333333333) / Scal, OrgX, OrgY)
        arrow(mojiB, moji7, mojiB2, mojiB3, 40 * Cos(0.2617968333333333) / Scal, 40 * Sin(0.2617968333333333) / Scal, OrgX, OrgY)

        ' Only slots 1 and 2 are rewritten here, so slots 3 and 4 still hold the base rectangle's
        ' bottom corners.
        pline(1) = mojiA
        Pointy(1) = moji6
        pline(2) = mojiB
        Pointy(2) = moji7
        kakou11(pline, Pointy, 2, Gasou, Thickness, col, OrgX, OrgY)

        ' Str keeps a leading space for positive numbers, and these strings are not trimmed,
        ' unlike the dimension texts.
        strs = Str(t1 * Scal)
        mojipos = (moji6 + mojiA3) / 2
        haba = (mojiA + mojiA2) / 2 - (3 * Len(strs)) / 2 / 2
        ' A rotation of 30 matches the direction of the A–B line, so the labels run along it.
        kaku = 30
        style = "KANJI"
        Titles2(haba, mojipos, haba + 10, mojipos, Heights, kaku, strs, style, OrgX, OrgY)

        strs = Str(d1 * Scal)
        mojipos = (mojiA3 + mojiB3) / 2
        haba = (mojiA2 + mojiB2) / 2 - (3 * Len(strs)) / 2 / 2
        kaku = 30
        style = "KANJI"
        Titles2(haba, mojipos, haba + 10, mojipos, Heights, kaku, strs, style, OrgX, OrgY)

        strs = Str(t1 * Scal)
        mojipos = (moji7 + mojiB3) / 2
        haba = (mojiB + mojiB2) / 2 - (3 * Len(strs)) / 2 / 2
        kaku = 30
        style = "KANJI"
        Titles2(haba, mojipos, haba + 10, mojipos, Heights, kaku, strs, style, OrgX, OrgY)

        '---------------横筋一列目-----------------------------
        layer0("D-STR")
        ' Kas is the number of 50-unit rows that fit in the base thickness. For example, h44·Scal
        ' = 200 gives 4 rows.
        Kas = h44 * Scal / 50
        For i = 1 To 3
            For j = 1 To Kas
                ' Circles of real diameter 50 are placed from the base's bottom-left corner. Their
                ' centres are 25, 75 and 125 across and 25, 75, … up.
                xx1 = pline(4) + 25 * (i * 2 - 1) / Scal
                yy1 = Pointy(4) + 25 * (2 * j - 1) / Scal
                en(xx1, yy1, 25 / Scal, col, OrgX, OrgY)
            Next j
        Next i

        Dim startAng, endAng As Double
        ' A partial circle caps each row in a fourth column, with its centre 175 across.
        startAng = 60 '60度
        endAng = 300 '300度
        For j = 1 To Kas
            xx1 = pline(4) + 175 / Scal
            yy1 = Pointy(4) + 25 * (2 * j - 1) / Scal
            arc2(xx1, yy1, 25 / Scal, startAng, endAng, Gasou, Thickness, col, OrgX, OrgY)
        Next j

        For i = 1 To 3
            For j = 1 To Kas
                xx1 = pline(3) - 25 * (i * 2 - 1) / Scal
                yy1 = Pointy(3) + 25 * (2 * j - 1) / Scal
                en(xx1, yy1, 25 / Scal, col, OrgX, OrgY)
            Next j

        Next i
        ' These angles mirror the left side about the vertical axis, since θ becomes 180 − θ: 60
        ' and 300 turn into 120 and 240.
        startAng = 240 '240度
        endAng = 120 '120度
        For j = 1 To Kas
            ' The right-hand block is built inward from the base's bottom-right corner, using the
            ' same spacing as the left.
            xx1 = pline(3) - 175 / Scal
            yy1 = Pointy(3) + 25 * (2 * j - 1) / Scal
            arc2(xx1, yy1, 25 / Scal, startAng, endAng, Gasou, Thickness, col, OrgX, OrgY)
        Next j
        ''---------------------凡例の記入--------------------------------
        layer0("D-STR-HTXT")
        ' The pipe leader starts on the outer circle at 45° from the centre. It runs diagonally
        ' 300/Scal, then 1000/Scal horizontally.
        xx1 = x1 + h0 / Sqrt(2)
        yy1 = y1 + h0 / Sqrt(2)
        xx2 = xx1 + 300 / Scal / Sqrt(2)
        yy2 = yy1 + 300 / Scal / Sqrt(2)
        xx3 = xx2 + 1000 / Scal
        yy3 = yy2

        Dlead1(xx1, yy1, xx2, yy2, xx3, yy3, Gasou, Thickness, col, OrgX, OrgY)
        Heights = 60 / Scal
        kaku = 0
        ' The pipe note adds the inner diameter, converted back to real units, to the fixed name.
        strs = "コア式ﾌﾟﾚｽﾄﾚｽｺﾝｸﾘｰﾄ管φ" + Trim(Str(d1 * Scal))
        Titles2(xx2, (yy2 + yy3) / 2, xx3, (yy2 + yy3) / 2, Heights, kaku, strs, "KANJI", OrgX, OrgY)
        Heights = 60 / Scal
        kaku = 0
        strs = "JIS A 5333-1種"
        ' The second note line sits 100/Scal below the first, under the same leader.
        Titles2(xx2, (yy2 + yy3) / 2 - 100 / Scal, xx3, (yy2 + yy3) / 2 - 100 / Scal, Heights, kaku, strs, "KANJI", OrgX, OrgY)

        ' This leader starts inside the right part of the cradle, at three quarters of the cradle
        ' half-width and half its height.
        xx1 = 3 * x8 / 4
        yy1 = y8 / 2
        xx2 = xx1 + 300 / Scal / Sqrt(2)
        yy2 = yy1 + 300 / Scal / Sqrt(2)
        xx3 = xx2 + 600 / Scal
        yy3 = yy2
        Dlead1(xx1, yy1, xx2, yy2, xx3, yy3, Gasou, Thickness, col, OrgX, OrgY)
        Heights = 60 / Scal
        kaku = 0
        strs = "コンクリート"
        Titles2(xx2, (yy2 + yy3) / 2, xx3, (yy2 + yy3) / 2, Heights, kaku, strs, "KANJI", OrgX, OrgY)

        ' This leader starts at mid-depth of the base, below y = 0, and runs down-right so it
        ' stays clear of the cradle notes.
        xx1 = 3 * x19 / 4
        yy1 = y19 / 2
        xx2 = xx1 + 300 / Scal / Sqrt(2)
        yy2 = yy1 - 300 / Scal / Sqrt(2)
        xx3 = xx2 + 600 / Scal
        yy3 = yy2
        Dlead1(xx1, yy1, xx2, yy2, xx3, yy3, Gasou, Thickness, col, OrgX, OrgY)
        Heights = 60 / Scal
        kaku = 0
        strs = "再生クラッシャーラン"
        Titles2(xx2, (yy2 + yy3) / 2, xx3, (yy2 + yy3) / 2, Heights, kaku, strs, "KANJI", OrgX, OrgY)
        '----数量表の呼び出し-------
        Suryo1(h44 * Scal, b22 * Scal, 0, Conc1, Waku1, Kansu1)
    End Sub

    ''' <summary>
    ''' Writes the per-10 m quantity table at fixed sheet positions. P2PC1 calls it with the base
    ''' thickness and width in real units and the concrete, formwork and pipe-count totals. Columns
    ''' sit near x = 40 (item), 70 (spec), 125 (calculation), 169 (unit) and 182 (quantity). Rows
    ''' step down by 7.5 from 80.5 to 50.5. It changes the shared mojisize and Heights and leaves
    ''' both at 2.5.
    ''' </summary>
    Public Sub Suryo1(ByVal Kisoatu, ByVal Kisohaba, ByVal Morutaruatu, ByVal conc, ByVal waku, ByVal kansu)
        ' Resetting the origin means the fixed coordinates below are sheet positions, not
        ' positions relative to the section drawing.
        org(0, 0)
        layer0("D-MTR-MTXT")
        mojisize = 2.5
        Heights = mojisize
        Dim mojipos, haba As Double
        Dim strs As String

        strs = "材料　10.0m当り"
        mojipos = 95.5
        haba = 165
        kaku = 0
        style = "KANJI"
        Titles2(haba, mojipos, haba + 10, mojipos, Heights, kaku, strs, style, OrgX, OrgY)

        strs = Trim("基面整正")
        mojipos = 80.5
        ' Item names are centred using a fixed 3 units per character instead of mojisize.
        haba = 40 - (3 * Len(strs)) / 2
        kaku = 0
        style = "KANJI"
        Titles2(haba, mojipos, haba + 10, mojipos, Heights, kaku, strs, style, OrgX, OrgY)

        strs = ""
        mojipos = 80.5
        haba = 70 - mojisize * Len(strs) / 2
        kaku = 0
        style = "KANJI"
        Titles2(haba, mojipos, haba + 10, mojipos, Heights, kaku, strs, style, OrgX, OrgY)

        ' Width in mm becomes metres times the 10 m length. For example, Kisohaba = 1600 gives
        ' "1.600×10.0".
        strs = Trim(Format(Kisohaba / 1000, "0.000") & "×" & Format(10.0, "0.0"))
        mojipos = 80.5
        haba = 125 - mojisize * Len(strs) / 2
        kaku = 0
        style = "KANJI"
        Titles2(haba, mojipos, haba + 10, mojipos, Heights, kaku, strs, style, OrgX, OrgY)

        strs = Trim("m2")
        mojipos = 80.5
        ' Halving the offset again centres short half-width strings such as "m2".
        haba = 169 - mojisize * Len(strs) / 2 / 2
        kaku = 0
        style = "KANJI"
        Titles2(haba, mojipos, haba + 10, mojipos, Heights, kaku, strs, style, OrgX, OrgY)

        ' The area per 10 m: 1600 mm width gives "16.000".
        strs = Trim(Format(Kisohaba * 10.0 / 1000, "0.000"))
        mojipos = 80.5
        haba = 182 - mojisize * Len(strs) / 2
        kaku = 0
        style = "KANJI"
        Titles2(haba, mojipos, haba + 10, mojipos, Heights, kaku, strs, style, OrgX, OrgY)
        '------------------基礎砕石-----------------------------------
        strs = Trim("基礎砕石")
        mojipos = 73
        haba = 40 - (3 * Len(strs)) / 2
        kaku = 0
        style = "KANJI"
        Titles2(haba, mojipos, haba + 10, mojipos, Heights, kaku, strs, style, OrgX, OrgY)

        ' The spec cell holds two smaller lines, so both mojisize and Heights must change, because
        ' Titles2 reads Heights.
        mojisize = 2
        Heights = mojisize
        strs = Trim("再生クラッシャーラン")
        mojipos = 77
        haba = 70 - 2.5 * Len(strs) / 2
        kaku = 0
        style = "KANJI"
        Titles2(haba, mojipos, haba + 10, mojipos, Heights, kaku, strs, style, OrgX, OrgY)

        ' The thickness is read from h44, which gives the same value P2PC1 passes as Kisoatu.
        strs = "t=" & Format(h44 * Scal, "0")
        mojipos = 73
        haba = 70 - mojisize * Len(strs) / 2
        kaku = 0
        style = "KANJI"
        Titles2(haba, mojipos, haba + 10, mojipos, Heights, kaku, strs, style, OrgX, OrgY)

        ' The normal size is restored before the remaining cells of this row.
        mojisize = 2.5
        Heights = mojisize
        strs = Trim(Format(Kisohaba / 1000, "0.000") & "×" & Format(10.0, "0.0"))
        mojipos = 73
        haba = 125 - mojisize * Len(strs) / 2
        kaku = 0
        style = "KANJI"
        Titles2(haba, mojipos, haba + 10, mojipos, Heights, kaku, strs, style, OrgX, OrgY)

        strs = Trim("m2")
        mojipos = 73
        haba = 169 - mojisize * Len(strs) / 2 / 2
        kaku = 0
        style = "KANJI"
        Titles2(haba, mojipos, haba + 10, mojipos, Heights, kaku, strs, style, OrgX, OrgY)

        strs = Trim(Format(Kisohaba * 10.0 / 1000, "0.000"))
        mojipos = 73
        haba = 182 - mojisize * Len(strs) / 2
        kaku = 0
        style = "KANJI"
        Titles2(haba, mojipos, haba + 10, mojipos, Heights, kaku, strs, style, OrgX, OrgY)
        '-------------型枠-----------------------------------------
        strs = Trim("型　　枠")
        mojipos = 65.5
        haba = 40 - (3 * Len(strs)) / 2
        kaku = 0
        style = "KANJI"
        Titles2(haba, mojipos, haba + 10, mojipos, Heights, kaku, strs, style, OrgX, OrgY)

        strs = "小型構造物Ⅰ"
        mojipos = 65.6
        haba = 70 - mojisize * Len(strs) / 2
        kaku = 0
        style = "KANJI"
        Titles2(haba, mojipos, haba + 10, mojipos, Heights, kaku, strs, style, OrgX, OrgY)

        strs = "土木構造物標準図より"
        mojipos = 65.5
        haba = 125 - mojisize * Len(strs) / 2
        kaku = 0
        style = "KANJI"
        Titles2(haba, mojipos, haba + 10, mojipos, Heights, kaku, strs, style, OrgX, OrgY)

        strs = Trim("m2")
        mojipos = 65.5
        haba = 169 - mojisize * Len(strs) / 2 / 2
        kaku = 0
        style = "KANJI"
        Titles2(haba, mojipos, haba + 10, mojipos, Heights, kaku, strs, style, OrgX, OrgY)

        ' Formwork area is printed exactly as supplied, to three decimals.
        strs = Trim(Format(waku, "0.000"))
        mojipos = 65.5
        haba = 182 - mojisize * Len(strs) / 2
        kaku = 0
        style = "KANJI"
        Titles2(haba, mojipos, haba + 10, mojipos, Heights, kaku, strs, style, OrgX, OrgY)

        '-------------コンクリート-----------------------------------------
        strs = Trim("コンクリート")
        mojipos = 58
        haba = 40 - (3 * Len(strs)) / 2
        kaku = 0
        style = "KANJI"
        Titles2(haba, mojipos, haba + 10, mojipos, Heights, kaku, strs, style, OrgX, OrgY)

        strs = "σck=18N/mm2"
        mojipos = 58
        haba = 70 - mojisize * Len(strs) / 2 / 2
        kaku = 0
        style = "KANJI"
        Titles2(haba, mojipos, haba + 10, mojipos, Heights, kaku, strs, style, OrgX, OrgY)

        strs = "土木構造物標準図より"
        mojipos = 58
        haba = 125 - mojisize * Len(strs) / 2
        kaku = 0
        style = "KANJI"
        Titles2(haba, mojipos, haba + 10, mojipos, Heights, kaku, strs, style, OrgX, OrgY)

        strs = Trim("m3")
        mojipos = 58
        haba = 169 - mojisize * Len(strs) / 2 / 2
        kaku = 0
        style = "KANJI"
        Titles2(haba, mojipos, haba + 10, mojipos, Heights, kaku, strs, style, OrgX, OrgY)

        ' Concrete volume comes from the caller, to three decimals.
        strs = Trim(Format(conc, "0.000"))
        mojipos = 58
        haba = 182 - mojisize * Len(strs) / 2
        kaku = 0
        style = "KANJI"
        Titles2(haba, mojipos, haba + 10, mojipos, Heights, kaku, strs, style, OrgX, OrgY)
        '---------------多面多径管--------------------------------------------
        strs = Trim("パイプカルバート")
        mojipos = 50.5
        ' This item name is centred with mojisize per character, unlike the names above.
        haba = 40 - mojisize * Len(strs) / 2
        kaku = 0
        style = "KANJI"
        Titles2(haba, mojipos, haba + 10, mojipos, Heights, kaku, strs, style, OrgX, OrgY)

        ' The pipe's inner diameter is printed in real units.
        strs = "φ" & Trim(Str(d1 * Scal))
        mojipos = 50.5
        haba = 70 - mojisize * Len(strs) / 2
        kaku = 0
        style = "KANJI"
        Titles2(haba, mojipos, haba + 10, mojipos, Heights, kaku, strs, style, OrgX, OrgY)

        strs = "土木構造物標準図より"
        mojipos = 50.5
        haba = 125 - mojisize * Len(strs) / 2
        kaku = 0
        style = "KANJI"
        Titles2(haba, mojipos, haba + 10, mojipos, Heights, kaku, strs, style, OrgX, OrgY)

        strs = Trim("本")
        mojipos = 50.5
        haba = 169 - mojisize * Len(strs) / 2
        kaku = 0
        style = "KANJI"
        Titles2(haba, mojipos, haba + 10, mojipos, Heights, kaku, strs, style, OrgX, OrgY)

        ' The pipe count is printed to three decimals like the other quantities.
        strs = Trim(Format(kansu, "0.000"))
        mojipos = 50.5
        haba = 182 - mojisize * Len(strs) / 2
        kaku = 0
        style = "KANJI"
        Titles2(haba, mojipos, haba + 10, mojipos, Heights, kaku, strs, style, OrgX, OrgY)
    End Sub


End Class
