' Draws a scaled cross-section sheet of a reinforced concrete pipe set in a rectangular concrete
' block on a crusher-run base, then passes two sizes to Suryo7. The routine runs in stages. Each
' stage selects a layer with layer0, fills ptX/ptY for kakou11 or hasen, draws circles with en,
' and adds dimensions with SnpoH/SnpoV. Design sizes such as b11, h22, d1 and t1 are used directly
' as drawing lengths, fixed offsets such as 70 or 100 are divided by Scal, and label text
' multiplies lengths back by Scal. Earlier stages store corner and bar positions in shared fields
' (x9 to x30, up, down, lft, rgt), and later stages read them, so the stages must keep this order.
Option Strict Off
Option Explicit On
Partial Public Class Form1
	Inherits System.Windows.Forms.Form
	''' <summary>
	''' Takes no parameters and returns nothing. Its inputs (b11, b22, h22, h33, h44, d1, t1, jj,
	''' kk, Scal, Mojis, Syur2, R3l1) are read from Form1 fields. Its results are the drawn entities
	''' plus the coordinates left in shared fields.
	''' </summary>
	Public Sub P31()

        Dim angStart, angEnd, hd As Double

        'ﾋﾟｯﾁ(m)
        Dim Pit As Double

        ' MOJI holds the text of each dimension or label. barName and barDia are the two strings
        ' handed to MaruMoji.
        Dim MOJI, barName, barDia As String

        Dim DIMx, DIMy As Double

        ' Number of equal pitches between the two end spacings, chosen further down from d1 and
        ' the block width.
        Dim nPit As Integer

        ' Point lists for kakou11 and hasen. Only indices 1 to 6 are filled, and each stage
        ' overwrites them, so each drawing call must follow its own point assignments. The base
        ' corners in ptX(3)/ptX(4) stay until the gravel circles read them.
        Dim ptX(30) As Double
        Dim ptY(30) As Double

        Dim D_Q(10, 10) As Double

        ' The block section and the base below are both drawn after this origin call, which is
        ' repeated before the base. The final sketch resets to org(0, 0) and uses fixed sheet
        ' coordinates.
        org(105, 150)
        ' Text height in drawing units. Dimension text is centred by moving its start left by
        ' mojisize * Len(MOJI) / 2, treating each character as mojisize wide. For example, a
        ' 3-character label with mojisize 2.5 starts 3.75 left of the midpoint.
        mojisize = Mojis / Scal
        ' Gap, before division by Scal, between an object edge and the dimension line or text
        ' placed beside it.
        oft = 20
        ' Outer pipe radius: inner radius d1/2 plus wall thickness t1.
        Dim rOut As Double = d1 / 2 + t1
        hd = h11 - rOut - h22 - h44
        Dim yTop As Double
        Dim sw As Double = Math.Sqrt(Math.Pow(rOut, 2) - Math.Pow(hd, 2))

        Call layer0("D-STR")
        ' Block outline: width b11 centred on x = 0, bottom at y = 0, top at h22. It is traced
        ' bottom-left, top-left, top-right, bottom-right and back to the start, so five points
        ' close it. The corners are kept as x17/y17 (bottom-left), x9/y9 and x15/y15 (top-left),
        ' x16/y16 (bottom-right), and up (top edge) for later dimensions.
        ptX(1) = -b11 / 2
        ptY(1) = 0
        x17 = ptX(1)
        y17 = ptY(1)
        ptX(2) = ptX(1)
        ptY(2) = h22
        x15 = ptX(2)
        y15 = ptY(2)
        x9 = ptX(2)
        y9 = ptY(2)
        ptX(3) = ptX(1) + b11
        ptY(3) = ptY(2)
        ptX(4) = ptX(3)
        ptY(4) = ptY(3) - h22
        x16 = ptX(4)
        y16 = ptY(4)
        up = ptY(3)
        ptX(5) = ptX(1)
        ptY(5) = ptY(1)
        Call kakou11(ptX, ptY, 5, Gasou, Thickness, col, OrgX, OrgY)
        ' The pipe centre sits at h33 + rOut, so the outer circle touches y = h33. x14/y14 records
        ' that touching point for the h33 height dimension on the left.
        ptX(1) = 0
        ptY(1) = h33 + rOut
        x1 = ptX(1)
        y1 = ptY(1)
        r2 = d1 / 2 + t1
        Call en(ptX(1), ptY(1), r2, col, OrgX, OrgY)
        x14 = 0
        y14 = h33
        ptX(1) = 0
        ptY(1) = h33 + rOut
        r2 = d1 / 2
        Call en(ptX(1), ptY(1), r2, col, OrgX, OrgY)

        Call layer0("D-STR-DIM")
        ' Three dimensions across the pipe on its centre line, placed oft/Scal above it: wall,
        ' bore, wall. With d1 = 60, t1 = 8 and Scal = 10, x2 to x5 are -38, -30, 30, 38 and the
        ' labels read 80, 600 and 80. Trim removes the leading space that Str gives positive
        ' numbers.
        x2 = x1 - (t1 + d1 / 2)
        y2 = y1
        x3 = x2 + t1
        y3 = y2
        MOJI = Trim(Str(Math.Abs(x2 - x3) * Scal))
        DIMy = y1 - 0 / Scal + oft / Scal
        DIMx = (x2 + x3) / 2 - mojisize * Len(MOJI) / 2
        Call SnpoH(x2, y2, x3, y3, x2, y2 - 0 / Scal, DIMx, DIMy, mojisize, MOJI, "KANJI", Gasou, Thickness, col, OrgX, OrgY)
        x4 = d1 / 2
        y4 = y1
        MOJI = Trim(Str(Math.Abs(x3 - x4) * Scal))
        DIMy = y1 - 0 / Scal + oft / Scal
        DIMx = (x3 + x4) / 2 - mojisize * Len(MOJI) / 2
        Call SnpoH(x3, y3, x4, y4, x3, y3 - 0 / Scal, DIMx, DIMy, mojisize, MOJI, "KANJI", Gasou, Thickness, col, OrgX, OrgY)
        x5 = x4 + t1
        y5 = y4
        MOJI = Trim(Str(Math.Abs(x4 - x5) * Scal))
        DIMy = y4 - 0 / Scal + oft / Scal
        DIMx = (x4 + x5) / 2 - mojisize * Len(MOJI) / 2
        Call SnpoH(x4, y4, x5, y5, x4, y5 - 0 / Scal, DIMx, DIMy, mojisize, MOJI, "KANJI", Gasou, Thickness, col, OrgX, OrgY)

        Call layer0("D-STR")
        org(105, 150)
        ' Base slab under the block: width b22 centred on x = 0, from y = 0 down to -150/Scal. The
        ' bottom corners go to x19/y19 (right) and x20/y20 (left), and lft, rgt and down keep its
        ' extents. x20/y20 are reused as scratch later, so the base dimensions below must be drawn
        ' first.
        ptX(1) = -b22 / 2
        ptY(1) = 0
        ptX(2) = ptX(1) + b22
        ptY(2) = ptY(1)
        ptX(3) = ptX(2)
        ptY(3) = ptY(2) - 150 / Scal
        x19 = ptX(3)
        y19 = ptY(3)
        ptX(4) = ptX(3) - b22
        ptY(4) = ptY(3)
        x20 = ptX(4)
        y20 = ptY(4)
        ptX(5) = ptX(1)
        ptY(5) = ptY(1)
        lft = ptX(1)
        down = ptY(3)
        rgt = ptX(2)
        Call kakou11(ptX, ptY, 5, Gasou, Thickness, col, OrgX, OrgY)

        Call layer0("D-STR-DIM")
        ' Horizontal chain under the base in two tiers. Left overhang, block width and right
        ' overhang sit at 100/Scal below, and the overall base width b22 sits at 200/Scal, so the
        ' dimension lines do not overlap.
        MOJI = Trim(Str(Math.Abs(x20 - x17) * Scal))
        DIMy = down - 100 / Scal + oft / Scal
        DIMx = (x20 + x17) / 2 - mojisize * Len(MOJI) / 2
        Call SnpoH(x20, down - oft / Scal, x17, down - oft / Scal, x20, down - 100 / Scal, DIMx, DIMy, mojisize, MOJI, "KANJI", Gasou, Thickness, col, OrgX, OrgY)
        MOJI = Trim(Str(Math.Abs(x17 - x16) * Scal))
        DIMy = down - 100 / Scal + oft / Scal
        DIMx = (x17 + x16) / 2 - mojisize * Len(MOJI) / 2
        Call SnpoH(x17, down - oft / Scal, x16, down - oft / Scal, x17, down - 100 / Scal, DIMx, DIMy, mojisize, MOJI, "KANJI", Gasou, Thickness, col, OrgX, OrgY)
        MOJI = Trim(Str(Math.Abs(x16 - x19) * Scal))
        DIMy = down - 100 / Scal + oft / Scal
        DIMx = (x16 + x19) / 2 - mojisize * Len(MOJI) / 2
        Call SnpoH(x16, down - oft / Scal, x19, down - oft / Scal, x16, down - 100 / Scal, DIMx, DIMy, mojisize, MOJI, "KANJI", Gasou, Thickness, col, OrgX, OrgY)
        MOJI = Trim(Str(Math.Abs(x20 - x19) * Scal))
        DIMy = down - 200 / Scal + oft / Scal
        DIMx = (x20 + x19) / 2 - mojisize * Len(MOJI) / 2
        Call SnpoH(x20, down - oft / Scal, x19, down - oft / Scal, x20, down - 200 / Scal, DIMx, DIMy, mojisize, MOJI, "KANJI", Gasou, Thickness, col, OrgX, OrgY)
        ' Vertical dimensions left of the base, staggered at 100, 200 and 300/Scal. They show base
        ' depth (y20 to y17), block height h22, pipe seat height h33, the 70/Scal band under the
        ' top face, and the overall height from base bottom to block top.
        MOJI = Trim(Str(Math.Abs(y20 - y17) * Scal))
        DIMx = lft - 200 / Scal - oft / Scal
        DIMy = (y20 + y17) / 2 - mojisize * Len(MOJI) / 2
        Call SnpoV(lft - oft / Scal, y20, lft - oft / Scal, y17, lft - 200 / Scal, y20, DIMx, DIMy, mojisize, MOJI, "KANJI", Gasou, Thickness, col, OrgX, OrgY)
        MOJI = Trim(Str(Math.Abs(y17 - y15) * Scal))
        DIMx = lft - 200 / Scal - oft / Scal
        DIMy = (y17 + y15) / 2 - mojisize * Len(MOJI) / 2
        Call SnpoV(lft - oft / Scal, y17, lft - oft / Scal, y15, lft - 200 / Scal, y17, DIMx, DIMy, mojisize, MOJI, "KANJI", Gasou, Thickness, col, OrgX, OrgY)
        MOJI = Trim(Str(Math.Abs(y17 - y14) * Scal))
        DIMx = lft - 100 / Scal - oft / Scal
        DIMy = (y17 + y14) / 2 - mojisize * Len(MOJI) / 2
        Call SnpoV(lft - oft / Scal, y17, lft - oft / Scal, y14, lft - 100 / Scal, y17, DIMx, DIMy, mojisize, MOJI, "KANJI", Gasou, Thickness, col, OrgX, OrgY)
        MOJI = Trim(Str(Math.Abs(y15 - 70 / Scal - y15) * Scal))
        DIMx = lft - 100 / Scal - oft / Scal
        DIMy = (y15 - 70 / Scal + y15) / 2 - mojisize * Len(MOJI) / 2
        Call SnpoV(lft - oft / Scal, y15 - 70 / Scal, lft - oft / Scal, y15, lft - 100 / Scal, y15 - 70 / Scal, DIMx, DIMy, mojisize, MOJI, "KANJI", Gasou, Thickness, col, OrgX, OrgY)
        MOJI = Trim(Str(Math.Abs(y20 - y15) * Scal))
        DIMx = lft - 300 / Scal - oft / Scal
        DIMy = (y20 + y15) / 2 - mojisize * Len(MOJI) / 2
        Call SnpoV(lft - oft / Scal, y20, lft - oft / Scal, y15, lft - 300 / Scal, y20, DIMx, DIMy, mojisize, MOJI, "KANJI", Gasou, Thickness, col, OrgX, OrgY)

        ' Gravel symbol in the base's bottom-left corner, which ptX(4)/ptY(4) still hold from the
        ' base outline. It is a 3 by Kas grid of full circles of radius 25/Scal, with centres 25,
        ' 75 and 125/Scal from the corner. A fourth column at 175/Scal is drawn as arcs from 60 to
        ' 300 degrees.
        Kas = 3
        Call layer0("D-STR")
        For i = 1 To 3
            For j = 1 To Kas
                xx1 = ptX(4) + 25 * (i * 2 - 1) / Scal
                yy1 = ptY(4) + 25 * (2 * j - 1) / Scal
                Call en(xx1, yy1, 25 / Scal, col, OrgX, OrgY)
            Next
        Next
        angStart = 60
        angEnd = 300
        For j = 1 To Kas
            xx1 = ptX(4) + 175 / Scal
            yy1 = ptY(4) + 25 * (2 * j - 1) / Scal
            Call arc2(xx1, yy1, 25 / Scal, angStart, angEnd, Gasou, Thickness, col, OrgX, OrgY)
        Next
        ' Mirror of the grid, starting from the bottom-right corner ptX(3)/ptY(3) and stepping
        ' left. The arc angles are the left ones turned by 180 degrees (60 + 180 = 240, and 300 +
        ' 180 = 480, which is 120).
        For i = 1 To 3
            For j = 1 To Kas
                xx1 = ptX(3) - 25 * (i * 2 - 1) / Scal
                yy1 = ptY(3) + 25 * (2 * j - 1) / Scal
                Call en(xx1, yy1, 25 / Scal, col, OrgX, OrgY)
            Next
        Next
        angStart = 240
        angEnd = 120
        For j = 1 To Kas
            xx1 = ptX(3) - 175 / Scal
            yy1 = ptY(3) + 25 * (2 * j - 1) / Scal
            Call arc2(xx1, yy1, 25 / Scal, angStart, angEnd, Gasou, Thickness, col, OrgX, OrgY)
        Next

        Call layer0("D-STR-HTXT")
        ' The pipe leader starts on the outer circle at 135 degrees, offset rOut/√2 in x and y
        ' from the centre. It bends 100/Scal up-left of the block's top-left corner and runs
        ' 1000/Scal left, and the two text lines hang from its end. With d1 = 60 and Scal = 10,
        ' the first line ends in φ600.
        xx1 = x1 - rOut / Math.Sqrt(2)
        yy1 = y1 + rOut / Math.Sqrt(2)
        xx2 = x9 - 100 / Scal
        yy2 = y9 + 100 / Scal
        xx3 = xx2 - 1000 / Scal
        yy3 = yy2
        Call Dlead1(xx1, yy1, xx2, yy2, xx3, yy3, Gasou, Thickness, col, OrgX, OrgY)
        Heights = 60 / Scal
        kaku = 0
        MOJI = "遠心力鉄筋ｺﾝｸﾘｰﾄ管φ" + Trim(Str(d1 * Scal))
        Call Titles2(xx3, yy3, xx3 + 10, yy3, Heights, kaku, MOJI, "KANJI", OrgX, OrgY)
        Heights = 60 / Scal
        kaku = 0
        MOJI = "JIS A 5303-1種"
        Call Titles2(xx3, yy3 - 100 / Scal, xx3 + 10, yy3 - 100 / Scal, Heights, kaku, MOJI, "KANJI", OrgX, OrgY)
        ' The concrete leader starts inside the block. x17 is -b11/2, so 3*x17/4 lies 3/8 of b11
        ' left of centre, and (y9 + y17)/4 lies a quarter of h22 up.
        xx1 = 3 * x17 / 4
        yy1 = (y9 + y17) / 4
        xx2 = xx1 - 300 / Scal / Math.Sqrt(2)
        yy2 = yy1
        xx3 = xx2 - 600 / Scal
        yy3 = yy2
        Call Dlead1(xx1, yy1, xx2, yy2, xx3, yy3, Gasou, Thickness, col, OrgX, OrgY)
        Heights = 60 / Scal
        kaku = 0
        MOJI = "コンクリート"
        Call Titles2(xx3, (yy2 + yy3) / 2, xx3 + 10, (yy2 + yy3) / 2, Heights, kaku, MOJI, "KANJI", OrgX, OrgY)
        ' The crusher-run leader starts inside the base. x19 is b22/2, so the start lies 3/8 of
        ' b22 left of centre and halfway down the 150/Scal base depth. The leader then runs 45
        ' degrees down-left before the horizontal text line.
        xx1 = -3 * x19 / 4
        yy1 = y19 / 2
        xx2 = xx1 - 300 / Scal / Math.Sqrt(2)
        yy2 = yy1 - 300 / Scal / Math.Sqrt(2)
        xx3 = xx2 - 600 / Scal
        yy3 = yy2
        Call Dlead1(xx1, yy1, xx2, yy2, xx3, yy3, Gasou, Thickness, col, OrgX, OrgY)
        Heights = 60 / Scal
        kaku = 0
        MOJI = "再生クラッシャーラン"
        Call Titles2(xx3, (yy2 + yy3) / 2, xx3 + 10, (yy2 + yy3) / 2, Heights, kaku, MOJI, "KANJI", OrgX, OrgY)

        Call layer0("D-STR-STR1")
        ' Bar cover outline 70/Scal inside the block. The vertical sides go through hasen and the
        ' top and bottom through kakou11, each as a separate two-point call.
        ptX(1) = -b11 / 2 + 70 / Scal
        ptY(1) = 70 / Scal
        ptX(2) = ptX(1)
        ptY(2) = h22 - 70 / Scal
        Call hasen(ptX, ptY, 2, Gasou, Thickness, col, OrgX, OrgY)
        ptX(1) = -b11 / 2 + 70 / Scal
        ptY(1) = h22 - 70 / Scal
        ptX(2) = b11 / 2 - 70 / Scal
        ptY(2) = ptY(1)
        Call kakou11(ptX, ptY, 2, Gasou, Thickness, col, OrgX, OrgY)
        ptX(1) = b11 / 2 - 70 / Scal
        ptY(1) = h22 - 70 / Scal
        ptX(2) = ptX(1)
        ptY(2) = 70 / Scal
        Call hasen(ptX, ptY, 2, Gasou, Thickness, col, OrgX, OrgY)
        ptX(1) = b11 / 2 - 70 / Scal
        ptY(1) = 70 / Scal
        ptX(2) = -b11 / 2 + 70 / Scal
        ptY(2) = ptY(1)
        Call kakou11(ptX, ptY, 2, Gasou, Thickness, col, OrgX, OrgY)
        ' Pitch layout across the width. For d1 above 300/Scal, the width inside both 70/Scal
        ' covers, minus two jj end spacings, is divided by 200/Scal and rounded by CInt (to even
        ' on .5). kk is then split into that many equal pitches. Example with Scal = 1, b11 =
        ' 1000, jj = 100: (1000 - 140 - 200)/200 = 3.3 gives nPit = 3, and kk = 660 gives Pit =
        ' 220. Smaller pipes get two pitches of kk/2.
        If d1 > 300 / Scal Then
            nPit = CInt((b11 - 140 / Scal - 2 * jj) / (200 / Scal))
            Pit = kk / nPit
        Else
            Pit = kk / 2
            nPit = 2
        End If
        ' One dot per bar position: the bottom row at 63.5/Scal and the top row at h22 -
        ' 63.5/Scal. 63.5 is 70 minus 6.5, half of the 13 used for the dot size. CInt(13/Scal)
        ' passes an integer size, which rounds to 0 for Scal above 26. x20/y20 are reused as
        ' scratch here, overwriting the base corner.
        y20 = 63.5 / Scal
        x20 = -b11 / 2 + 70 / Scal
        Call dots(x20, y20, CInt(13 / Scal), OrgX, OrgY)
        y20 = h22 - 63.5 / Scal
        x20 = -b11 / 2 + 70 / Scal
        x10 = x20
        y10 = y20
        ' With jj = 0 the next bar is this one; the jj block below moves x11 on by jj.
        x11 = x20
        Call dots(x20, y20, CInt(13 / Scal), OrgX, OrgY)
        If jj <> 0 Then
            y20 = 63.5 / Scal
            x20 = -b11 / 2 + 70 / Scal + jj
            Call dots(x20, y20, CInt(13 / Scal), OrgX, OrgY)
            y20 = h22 - 63.5 / Scal
            x20 = -b11 / 2 + 70 / Scal + jj
            x11 = x20
            y11 = y20
            Call dots(x20, y20, CInt(13 / Scal), OrgX, OrgY)
        End If
        ' Positions start from the first bar at -b11/2 + 70/Scal and add jj, then Pit for each
        ' pitch, then jj again. With the numbers above, the bars fall at -430, -330, -110, 110,
        ' 330 and 430, and the last meets the right cover line. x12 ends at the last pitch bar.
        For i = 1 To nPit
            y20 = 63.5 / Scal
            x20 = -b11 / 2 + 70 / Scal + jj + Pit * i
            Call dots(x20, y20, CInt(13 / Scal), OrgX, OrgY)
            y20 = h22 - 63.5 / Scal
            x20 = -b11 / 2 + 70 / Scal + jj + Pit * i
            x12 = x20
            y12 = y20
            Call dots(x20, y20, CInt(13 / Scal), OrgX, OrgY)
        Next
        ' With jj = 0 the last pitch bar is the end bar; the jj block below moves x13 on by jj.
        x13 = x12
        If jj <> 0 Then
            y20 = 63.5 / Scal
            x20 = -b11 / 2 + 70 / Scal + jj + Pit * nPit + jj
            Call dots(x20, y20, CInt(13 / Scal), OrgX, OrgY)
            y20 = h22 - 63.5 / Scal
            x20 = -b11 / 2 + 70 / Scal + jj + Pit * nPit + jj
            x13 = x20
            y13 = y20
            Call dots(x20, y20, CInt(13 / Scal), OrgX, OrgY)
        End If

        Call layer0("D-STR-DIM")
        ' Top chain, 100/Scal above the block: cover, first end spacing, then all pitches as one
        ' span (x11 to x12). When jj is nonzero it continues with the second end spacing and the
        ' cover; otherwise a single span runs from the last pitch bar to the right face.
        MOJI = Trim(Str(Math.Abs(x9 - x10) * Scal))
        DIMy = up + 100 / Scal + oft / Scal
        DIMx = (x9 + x10) / 2 - mojisize * Len(MOJI) / 2
        Call SnpoH(x9, up + oft / Scal, x10, up + oft / Scal, x9, up + 100 / Scal, DIMx, DIMy, mojisize, MOJI, "KANJI", Gasou, Thickness, col, OrgX, OrgY)
        MOJI = Trim(Str(Math.Abs(x10 - x11) * Scal))
        DIMy = up + 100 / Scal + oft / Scal
        DIMx = (x10 + x11) / 2 - mojisize * Len(MOJI) / 2
        Call SnpoH(x10, up + oft / Scal, x11, up + oft / Scal, x10, up + 100 / Scal, DIMx, DIMy, mojisize, MOJI, "KANJI", Gasou, Thickness, col, OrgX, OrgY)
        MOJI = Trim(Str(Math.Abs(x11 - x12) * Scal))
        DIMy = up + 100 / Scal + oft / Scal
        DIMx = (x11 + x12) / 2 - mojisize * Len(MOJI) / 2
        Call SnpoH(x11, up + oft / Scal, x12, up + oft / Scal, x11, up + 100 / Scal, DIMx, DIMy, mojisize, MOJI, "KANJI", Gasou, Thickness, col, OrgX, OrgY)
        If jj <> 0 Then
            MOJI = Trim(Str(Math.Abs(x12 - x13) * Scal))
            DIMy = up + 100 / Scal + oft / Scal
            DIMx = (x12 + x13) / 2 - mojisize * Len(MOJI) / 2
            Call SnpoH(x12, up + oft / Scal, x13, up + oft / Scal, x12, up + 100 / Scal, DIMx, DIMy, mojisize, MOJI, "KANJI", Gasou, Thickness, col, OrgX, OrgY)
            MOJI = Trim(Str(Math.Abs(x13 - x16) * Scal))
            DIMy = up + 100 / Scal + oft / Scal
            DIMx = (x13 + x16) / 2 - mojisize * Len(MOJI) / 2
            Call SnpoH(x13, up + oft / Scal, x16, up + oft / Scal, x13, up + 100 / Scal, DIMx, DIMy, mojisize, MOJI, "KANJI", Gasou, Thickness, col, OrgX, OrgY)
        Else
            MOJI = Trim(Str(Math.Abs(x12 - x16) * Scal))
            DIMy = up + 100 / Scal + oft / Scal
            DIMx = (x12 + x16) / 2 - mojisize * Len(MOJI) / 2
            Call SnpoH(x12, up + oft / Scal, x16, up + oft / Scal, x12, up + 100 / Scal, DIMx, DIMy, mojisize, MOJI, "KANJI", Gasou, Thickness, col, OrgX, OrgY)
        End If

        Call layer0("D-STR")
        ' Two break lines cross the block at up + 300/Scal and up + 1100/Scal, bounding an
        ' 800/Scal strip that shows the bars in plan. Each runs from 70/Scal past the left face to
        ' x = -70/Scal, steps up 50, drops diagonally 100 over 140 to +70/Scal, steps up 50 back
        ' to its level, and continues 70/Scal past the right face.
        yy1 = up + 300 / Scal
        ptX(1) = -b11 / 2 - 70 / Scal
        ptY(1) = yy1
        ptX(2) = -70 / Scal
        ptY(2) = ptY(1)
        ptX(3) = ptX(2)
        ptY(3) = ptY(2) + 50 / Scal
        ptX(4) = ptX(3) + 140 / Scal
        ptY(4) = ptY(3) - 100 / Scal
        ptX(5) = ptX(4)
        ptY(5) = ptY(4) + 50 / Scal
        ptX(6) = b11 / 2 + 70 / Scal
        ptY(6) = ptY(5)
        Call kakou11(ptX, ptY, 6, Gasou, Thickness, col, OrgX, OrgY)
        yy2 = up + 1100 / Scal
        ' yTop keeps the upper break level for the overall width dimension drawn above it.
        yTop = yy2
        ptX(1) = -b11 / 2 - 70 / Scal
        ptY(1) = yy2
        ptX(2) = -70 / Scal
        ptY(2) = ptY(1)
        ptX(3) = ptX(2)
        ptY(3) = ptY(2) + 50 / Scal
        ptX(4) = ptX(3) + 140 / Scal
        ptY(4) = ptY(3) - 100 / Scal
        ptX(5) = ptX(4)
        ptY(5) = ptY(4) + 50 / Scal
        ptX(6) = b11 / 2 + 70 / Scal
        ptY(6) = ptY(5)
        Call kakou11(ptX, ptY, 6, Gasou, Thickness, col, OrgX, OrgY)

        Call layer0("D-STR")
        ' Vertical lines through the strip. The block faces x9 and x16 go on the outline layer;
        ' the bar positions x10, x11, x12, x13 and the centre line x = 0 go on the bar layer. When
        ' jj is 0, x11 equals x10 and x13 equals x12, so those pairs draw over each other.
        ptX(1) = x9
        ptY(1) = yy1
        ptX(2) = ptX(1)
        ptY(2) = yy2
        Call kakou11(ptX, ptY, 2, Gasou, Thickness, col, OrgX, OrgY)
        Call layer0("D-STR-STR1")
        ptX(1) = x10
        ptY(1) = yy1
        ptX(2) = ptX(1)
        ptY(2) = yy2
        Call kakou11(ptX, ptY, 2, Gasou, Thickness, col, OrgX, OrgY)
        ptX(1) = x11
        ptY(1) = yy1
        ptX(2) = ptX(1)
        ptY(2) = yy2
        Call kakou11(ptX, ptY, 2, Gasou, Thickness, col, OrgX, OrgY)
        ptX(1) = 0
        ptY(1) = yy1
        ptX(2) = ptX(1)
        ptY(2) = yy2
        Call kakou11(ptX, ptY, 2, Gasou, Thickness, col, OrgX, OrgY)
        ptX(1) = x12
        ptY(1) = yy1
        ptX(2) = ptX(1)
        ptY(2) = yy2
        Call kakou11(ptX, ptY, 2, Gasou, Thickness, col, OrgX, OrgY)
        ptX(1) = x13
        ptY(1) = yy1
        ptX(2) = ptX(1)
        ptY(2) = yy2
        Call kakou11(ptX, ptY, 2, Gasou, Thickness, col, OrgX, OrgY)
        Call layer0("D-STR")
        ptX(1) = x16
        ptY(1) = yy1
        ptX(2) = ptX(1)
        ptY(2) = yy2
        Call kakou11(ptX, ptY, 2, Gasou, Thickness, col, OrgX, OrgY)

        Call layer0("D-STR-STR1")
        ' Four horizontal bars in the strip at 100, 300, 500 and 700/Scal above the lower break,
        ' each running from x10 to the last bar. y25 to y28 are kept for the dimensions and
        ' markers below. The branches differ only in ending at x13 or x12, which hold the same
        ' value when jj is 0.
        If jj <> 0 Then
            ptX(1) = x10
            ptY(1) = yy1 + 100 / Scal
            x25 = ptX(1)
            y25 = ptY(1)
            ptX(2) = x13
            ptY(2) = ptY(1)
            Call kakou11(ptX, ptY, 2, Gasou, Thickness, col, OrgX, OrgY)
            ptX(1) = x10
            ptY(1) = yy1 + 300 / Scal
            x26 = ptX(1)
            y26 = ptY(1)
            ptX(2) = x13
            ptY(2) = ptY(1)
            Call kakou11(ptX, ptY, 2, Gasou, Thickness, col, OrgX, OrgY)
            ptX(1) = x10
            ptY(1) = yy1 + 500 / Scal
            x27 = ptX(1)
            y27 = ptY(1)
            ptX(2) = x13
            ptY(2) = ptY(1)
            Call kakou11(ptX, ptY, 2, Gasou, Thickness, col, OrgX, OrgY)
            ptX(1) = x10
            ptY(1) = yy1 + 700 / Scal
            y28 = ptY(1)
            ptX(2) = x13
            ptY(2) = ptY(1)
            Call kakou11(ptX, ptY, 2, Gasou, Thickness, col, OrgX, OrgY)
        Else
            ptX(1) = x10
            ptY(1) = yy1 + 100 / Scal
            x25 = ptX(1)
            y25 = ptY(1)
            ptX(2) = x12
            ptY(2) = ptY(1)
            Call kakou11(ptX, ptY, 2, Gasou, Thickness, col, OrgX, OrgY)
            ptX(1) = x10
            ptY(1) = yy1 + 300 / Scal
            x26 = ptX(1)
            y26 = ptY(1)
            ptX(2) = x12
            ptY(2) = ptY(1)
            Call kakou11(ptX, ptY, 2, Gasou, Thickness, col, OrgX, OrgY)
            ptX(1) = x10
            ptY(1) = yy1 + 500 / Scal
            x27 = ptX(1)
            y27 = ptY(1)
            ptX(2) = x12
            ptY(2) = ptY(1)
            Call kakou11(ptX, ptY, 2, Gasou, Thickness, col, OrgX, OrgY)
            ptX(1) = x10
            ptY(1) = yy1 + 700 / Scal
            y28 = ptY(1)
            ptX(2) = x12
            ptY(2) = ptY(1)
            Call kakou11(ptX, ptY, 2, Gasou, Thickness, col, OrgX, OrgY)
        End If

        Call layer0("D-STR-DIM")
        ' Spacings of the plan bars (200/Scal each) on the left, and the block width x9 to x16
        ' above the upper break.
        MOJI = Trim(Str(Math.Abs(y25 - y26) * Scal))
        DIMx = lft - 200 / Scal - oft / Scal
        DIMy = (y25 + y26) / 2 - mojisize * Len(MOJI) / 2
        Call SnpoV(lft - oft / Scal, y25, lft - oft / Scal, y26, lft - 200 / Scal, y25, DIMx, DIMy, mojisize, MOJI, "KANJI", Gasou, Thickness, col, OrgX, OrgY)
        MOJI = Trim(Str(Math.Abs(y26 - y27) * Scal))
        DIMx = lft - 200 / Scal - oft / Scal
        DIMy = (y26 + y27) / 2 - mojisize * Len(MOJI) / 2
        Call SnpoV(lft - oft / Scal, y26, lft - oft / Scal, y27, lft - 200 / Scal, y26, DIMx, DIMy, mojisize, MOJI, "KANJI", Gasou, Thickness, col, OrgX, OrgY)
        MOJI = Trim(Str(Math.Abs(x9 - x16) * Scal))
        DIMy = yTop + 200 / Scal + oft / Scal
        DIMx = (x9 + x16) / 2 - mojisize * Len(MOJI) / 2
        Call SnpoH(x9, yTop + oft / Scal, x16, yTop + oft / Scal, x9, yTop + 200 / Scal + oft / Scal, DIMx, DIMy, mojisize, MOJI, "KANJI", Gasou, Thickness, col, OrgX, OrgY)
        ' Chained horizontal spacings along the mid-line between y26 and y27. They start at x10
        ' and step jj, then Pit nPit times, then jj, matching the dot positions drawn in the
        ' section.
        If jj <> 0 Then
            Call heikosunp2(x10, (y26 + y27) / 2, 0 / Scal, 0 / Scal, jj, 1, 1, OrgX, OrgY)
        End If
        For i = 1 To nPit
            Call heikosunp2(x10 + jj + Pit * (i - 1), (y26 + y27) / 2, 0 / Scal, 0 / Scal, Pit, 1, 1, OrgX, OrgY)
        Next
        If jj <> 0 Then
            Call heikosunp2(x10 + jj + Pit * nPit, (y26 + y27) / 2, 200 / Scal, 0 / Scal, jj, 2, 1, OrgX, OrgY)
        End If
        ' A dimension with blank text serves as a marker line at x12/2, with ends at y25 and y27.
        ' A leader from between y25 and y26 runs past the right face to the R2 tag. A second
        ' marker at x11/2 spans y26 to y28 and leads left to R3. The line from x16 at the y26–y27
        ' mid-level leads to R1.
        MOJI = " "
        DIMx = lft - 200 / Scal - oft / Scal
        DIMy = (y25 + y26) / 2 - mojisize * Len(MOJI) / 2
        Call SnpoV(x12 / 2, y25, x12 / 2, y27, x12 / 2, y25, DIMx, DIMy, mojisize, MOJI, "KANJI", Gasou, Thickness, col, OrgX, OrgY)
        ptX(1) = x12 / 2
        ptY(1) = (y26 + y25) / 2
        ptX(2) = x16 + 400 / Scal
        ptY(2) = ptY(1)
        Call kakou11(ptX, ptY, 2, Gasou, Thickness, col, OrgX, OrgY)
        MOJI = " "
        DIMx = lft - 200 / Scal - oft / Scal
        DIMy = (y26 + y28) / 2 - mojisize * Len(MOJI) / 2
        Call SnpoV(x11 / 2, y26, x11 / 2, y28, x11 / 2, y26, DIMx, DIMy, mojisize, MOJI, "KANJI", Gasou, Thickness, col, OrgX, OrgY)
        ptX(1) = x11 / 2
        ptY(1) = (y27 + y28) / 2
        ptX(2) = x10 - 400 / Scal
        ptY(2) = ptY(1)
        Call kakou11(ptX, ptY, 2, Gasou, Thickness, col, OrgX, OrgY)
        ptX(1) = x16
        ptY(1) = (y27 + y26) / 2
        ptX(2) = x16 + 400 / Scal
        ptY(2) = ptY(1)
        Call kakou11(ptX, ptY, 2, Gasou, Thickness, col, OrgX, OrgY)
        ' Each MaruMoji call receives a bar name, the size text D13, and a radius of 60/Scal,
        ' placed at the end of a leader drawn above. Heights goes through CInt, so a whole-number
        ' height is passed.
        Heights = 60 / Scal
        kaku = 0
        barName = "R2"
        x2 = x16 + 150 / Scal
        y2 = (y26 + y25) / 2
        R1 = 60 / Scal
        barDia = "D13"
        Call MaruMoji(x2 - 0 / Scal, y2, R1, CInt(Heights), kaku, barName, barDia)
        Heights = 60 / Scal
        kaku = 0
        barName = "R1"
        x2 = x16 + 150 / Scal
        y2 = (y26 + y27) / 2
        R1 = 60 / Scal
        barDia = "D13"
        Call MaruMoji(x2 - 0 / Scal, y2, R1, CInt(Heights), kaku, barName, barDia)
        Heights = 60 / Scal
        kaku = 0
        barName = "R3"
        x2 = x9 - 300 / Scal
        y2 = (y28 + y27) / 2
        R1 = 60 / Scal
        barDia = "D13"
        Call MaruMoji(x2 - 0 / Scal, y2, R1, CInt(Heights), kaku, barName, barDia)

        Call layer0("D-STR")
        ' Side detail 300/Scal right of the base: a 600/Scal wide slice of the block between two
        ' vertical break symbols at x30 and x30 + 600/Scal. Each symbol runs from 100/Scal below
        ' the block bottom to 100/Scal above its top, with a 100 by 200/Scal zigzag starting
        ' 100/Scal below mid-height.
        x30 = rgt + 300 / Scal
        ptX(1) = x30
        ptY(1) = y17 - 100 / Scal
        ptX(2) = ptX(1)
        ptY(2) = (y15 + y17) / 2 - 100 / Scal
        ptX(3) = ptX(2) - 50 / Scal
        ptY(3) = ptY(2)
        ptX(4) = ptX(3) + 100 / Scal
        ptY(4) = ptY(3) + 200 / Scal
        ptX(5) = ptX(4) - 50 / Scal
        ptY(5) = ptY(4)
        ptX(6) = ptX(5)
        ptY(6) = y15 + 100 / Scal
        Call kakou11(ptX, ptY, 6, Gasou, Thickness, col, OrgX, OrgY)
        ptX(1) = x30 + 600 / Scal
        ptY(1) = y17 - 100 / Scal
        ptX(2) = ptX(1)
        ptY(2) = (y15 + y17) / 2 - 100 / Scal
        ptX(3) = ptX(2) - 50 / Scal
        ptY(3) = ptY(2)
        ptX(4) = ptX(3) + 100 / Scal
        ptY(4) = ptY(3) + 200 / Scal
        ptX(5) = ptX(4) - 50 / Scal
        ptY(5) = ptY(4)
        ptX(6) = ptX(5)
        ptY(6) = y15 + 100 / Scal
        Call kakou11(ptX, ptY, 6, Gasou, Thickness, col, OrgX, OrgY)
        ' Block bottom and top faces on the outline layer, each followed by its 70/Scal cover line
        ' on the bar layer. One dot is placed 63.5/Scal in from each face at the slice's middle.
        ptX(1) = x30
        ptY(1) = y17
        ptX(2) = ptX(1) + 600 / Scal
        ptY(2) = ptY(1)
        Call kakou11(ptX, ptY, 2, Gasou, Thickness, col, OrgX, OrgY)
        Call layer0("D-STR-STR1")
        ptX(1) = x30
        ptY(1) = y17 + 70 / Scal
        ptX(2) = ptX(1) + 600 / Scal
        ptY(2) = ptY(1)
        Call kakou11(ptX, ptY, 2, Gasou, Thickness, col, OrgX, OrgY)
        Call layer0("D-STR")
        ptX(1) = x30
        ptY(1) = y15
        ptX(2) = ptX(1) + 600 / Scal
        ptY(2) = ptY(1)
        Call kakou11(ptX, ptY, 2, Gasou, Thickness, col, OrgX, OrgY)
        Call layer0("D-STR-STR1")
        ptX(1) = x30
        ptY(1) = y15 - 70 / Scal
        ptX(2) = ptX(1) + 600 / Scal
        ptY(2) = ptY(1)
        Call kakou11(ptX, ptY, 2, Gasou, Thickness, col, OrgX, OrgY)
        y20 = y17 + 63.5 / Scal
        x20 = x30 + 300 / Scal
        Call dots(x20, y20, CInt(13 / Scal), OrgX, OrgY)
        y20 = y15 - 63.5 / Scal
        x20 = x30 + 300 / Scal
        Call dots(x20, y20, CInt(13 / Scal), OrgX, OrgY)
        ' At x30 + 100/Scal and x30 + 500/Scal, two lines are drawn 13/Scal apart. The first runs
        ' from the bottom cover to 100/Scal short of the top cover; the second runs from 100/Scal
        ' above the bottom cover to the top cover. The pair overlaps except at its ends.
        ptX(1) = x30 + 100 / Scal
        ptY(1) = y17 + 70 / Scal
        ptX(2) = ptX(1)
        ptY(2) = y15 - 70 / Scal - 100 / Scal
        Call kakou11(ptX, ptY, 2, Gasou, Thickness, col, OrgX, OrgY)
        ptX(1) = x30 + 100 / Scal + 13 / Scal
        ptY(1) = y17 + 70 / Scal + 100 / Scal
        ptX(2) = ptX(1)
        ptY(2) = y15 - 70 / Scal
        Call kakou11(ptX, ptY, 2, Gasou, Thickness, col, OrgX, OrgY)
        ptX(1) = x30 + 500 / Scal
        ptY(1) = y17 + 70 / Scal
        ptX(2) = ptX(1)
        ptY(2) = y15 - 70 / Scal - 100 / Scal
        Call kakou11(ptX, ptY, 2, Gasou, Thickness, col, OrgX, OrgY)
        ptX(1) = x30 + 500 / Scal + 13 / Scal
        ptY(1) = y17 + 70 / Scal + 100 / Scal
        ptX(2) = ptX(1)
        ptY(2) = y15 - 70 / Scal
        Call kakou11(ptX, ptY, 2, Gasou, Thickness, col, OrgX, OrgY)

        Call layer0("D-STR-DIM")
        ' Blank-text dimensions act as marker lines between the two vertical positions, 130/Scal
        ' beyond the bottom and top cover lines. The DIMx/DIMy values are computed but carry no
        ' text. A polyline from the upper marker drops to y17 - 300/Scal and turns right, with the
        ' R2 tag centred at its corner. Another line runs left to the R1 tag. heikosunp1 is given
        ' the clear height h22 - 140/Scal between the covers.
        MOJI = " "
        DIMy = up + 100 / Scal + oft / Scal
        DIMx = (x11 + x12) / 2 - mojisize * Len(MOJI) / 2
        Call SnpoH(x30 + 100 / Scal, y17 + 70 / Scal + 130 / Scal, x30 + 500 / Scal, y17 + 70 / Scal + 130 / Scal, x30 + 100 / Scal, y17 + 70 / Scal + 130 / Scal, DIMx, DIMy, mojisize, MOJI, "KANJI", Gasou, Thickness, col, OrgX, OrgY)
        MOJI = " "
        DIMy = up + 100 / Scal + oft / Scal
        DIMx = (x11 + x12) / 2 - mojisize * Len(MOJI) / 2
        Call SnpoH(x30 + 100 / Scal + 13 / Scal, y15 - 70 / Scal - 130 / Scal, x30 + 500 / Scal + 13 / Scal, y15 - 70 / Scal - 130 / Scal, x30 + 100 / Scal + 13 / Scal, y15 - 70 / Scal - 130 / Scal, DIMx, DIMy, mojisize, MOJI, "KANJI", Gasou, Thickness, col, OrgX, OrgY)
        ptX(1) = x30 + 400 / Scal
        ptY(1) = y15 - 70 / Scal - 130 / Scal
        ptX(2) = ptX(1)
        ptY(2) = y17 - 300 / Scal
        ptX(3) = ptX(2) + 430 / Scal
        ptY(3) = ptY(2)
        Call kakou11(ptX, ptY, 3, Gasou, Thickness, col, OrgX, OrgY)
        Call heikosunp1(x30 + 200 / Scal, y15 - 70 / Scal, 370 / Scal, 400 / Scal, h22 - 140 / Scal, 2, -1, OrgX, OrgY)
        ptX(1) = x30 + 200 / Scal
        ptY(1) = y17 - 300 / Scal
        ptX(2) = ptX(1) - 400 / Scal
        ptY(2) = ptY(1)
        Call kakou11(ptX, ptY, 2, Gasou, Thickness, col, OrgX, OrgY)
        Heights = 60 / Scal
        kaku = 0
        barName = "R1"
        x2 = x30 - 200 / Scal
        y2 = y17 - 300 / Scal
        R1 = 60 / Scal
        barDia = "D13"
        Call MaruMoji(x2 - 0 / Scal, y2, R1, CInt(Heights), kaku, barName, barDia)
        Heights = 60 / Scal
        kaku = 0
        barName = "R2"
        x2 = x30 + 400 / Scal
        y2 = y17 - 300 / Scal
        R1 = 60 / Scal
        barDia = "D13"
        Call MaruMoji(x2 - 0 / Scal, y2, R1, CInt(Heights), kaku, barName, barDia)

        Call layer0("D-STR-STR1")
        ' Bar shape sketch 570/Scal right of the block's right face (the b11/2 terms cancel), with
        ' its base 50 units up and unscaled. For Syur2 > 3, the span b11 - 140/Scal gets two legs
        ' of L1 turned down, and L1 is half the excess of R3l1/Scal over the span. Example with
        ' R3l1 = 1200, Scal = 1, b11 = 1000: (1200 - 860)/2 = 170. A second U, shifted 6.5/Scal
        ' right, rises from the bottom cover with legs of L1.
        If Syur2 > 3 Then
            L1 = (R3l1 / Scal - (b11 - 140 / Scal)) / 2
            ptX(1) = x16 + 500 / Scal + b11 / 2 - b11 / 2 + 70 / Scal
            ptY(1) = 50 + h22 - 70 / Scal - L1
            ptX(2) = ptX(1)
            ptY(2) = 50 + h22 - 70 / Scal
            ptX(3) = ptX(2) + b11 - 140 / Scal
            ptY(3) = ptY(2)
            ptX(4) = ptX(3)
            ptY(4) = 50 + h22 - 70 / Scal - L1
            Call kakou11(ptX, ptY, 4, Gasou, Thickness, col, OrgX, OrgY)
            x1 = ptX(2)
            y1 = ptY(2)
            x2 = ptX(3)
            Heights = 60 / Scal
            Call layer0("D-STR-TXT")
            kaku = 0
            MOJI = "鉄筋組立図"
            Call Titles2(x1, y1 + 100 / Scal, x1 + 10, y1 + 100 / Scal, Heights, kaku, MOJI, "KANJI", OrgX, OrgY)
            Call layer0("D-STR-STR1")
            ptX(1) = x16 + 500 / Scal + b11 / 2 - b11 / 2 + 70 / Scal + 6.5 / Scal
            ptY(1) = 50 + 70 / Scal + L1
            ptX(2) = ptX(1)
            ptY(2) = ptY(1) - L1
            ptX(3) = ptX(2) + b11 - 140 / Scal
            ptY(3) = ptY(2)
            ptX(4) = ptX(3)
            ptY(4) = ptY(3) + L1
            Call kakou11(ptX, ptY, 4, Gasou, Thickness, col, OrgX, OrgY)
        Else
            ' Otherwise the bar ends turn inward by L1 at height 50 + h33, rise to the top cover
            ' and span across. L1 is what remains of R3l1/Scal after two risers of h22 - 70/Scal -
            ' h33 and the span, halved. Example with Scal = 1, R3l1 = 2000, h22 = 600, h33 = 200,
            ' b11 = 1000: (2000 - 660 - 860)/2 = 240.
            L1 = (R3l1 / Scal - 2 * (h22 - 70 / Scal - h33) - (b11 - 140 / Scal)) / 2
            ptX(1) = x16 + 500 / Scal + b11 / 2 - b11 / 2 + 70 / Scal + L1
            ptY(1) = 50 + h33
            ptX(2) = ptX(1) - L1
            ptY(2) = ptY(1)
            ptX(3) = ptX(2)
            ptY(3) = 50 + h22 - 70 / Scal
            ptX(4) = ptX(3) + (b11 - 140 / Scal)
            ptY(4) = ptY(3)
            ptX(5) = ptX(4)
            ptY(5) = 50 + h33
            x1 = ptX(5)
            y1 = ptY(5)
            ptX(6) = ptX(5) - L1
            ptY(6) = ptY(5)
            Call kakou11(ptX, ptY, 6, Gasou, Thickness, col, OrgX, OrgY)
            ' A short tick, 10 units long and unscaled, beside the right end at the h33 level,
            ' with the pipe-underside note placed above it.
            ptX(1) = x1 + oft / Scal
            ptY(1) = y1
            ptX(2) = ptX(1) + 10
            ptY(2) = ptY(1)
            Call kakou11(ptX, ptY, 2, Gasou, Thickness, col, OrgX, OrgY)
            Call layer0("D-STR-TXT")
            Heights = 40 / Scal
            kaku = 0
            MOJI = "管下面"
            Call Titles2(x1, y1 + oft / Scal, x1 + 10, y1 + oft / Scal, Heights, kaku, MOJI, "KANJI", OrgX, OrgY)
            x1 = ptX(3)
            y1 = ptY(3)
            x2 = ptX(4)
            Heights = 60 / Scal
            kaku = 0
            MOJI = "鉄筋組立図"
            Call Titles2(x1, y1 + 100 / Scal, x1 + 10, y1 + 100 / Scal, Heights, kaku, MOJI, "KANJI", OrgX, OrgY)
            Call layer0("D-STR-STR1")
            ' A U between the top and bottom covers (depth h22 - 140/Scal), open at the top and
            ' shifted 6.5/Scal right of the other shape.
            ptX(1) = x16 + 500 / Scal + b11 / 2 - b11 / 2 + 70 / Scal + 6.5 / Scal
            ptY(1) = 50 - 70 / Scal + h22
            ptX(2) = ptX(1)
            ptY(2) = ptY(1) - h22 + 140 / Scal
            ptX(3) = ptX(2) + b11 - 140 / Scal
            ptY(3) = ptY(2)
            ptX(4) = ptX(3)
            ptY(4) = ptY(1)
            Call kakou11(ptX, ptY, 4, Gasou, Thickness, col, OrgX, OrgY)
        End If

        ' After the origin reset, coordinates are fixed sheet positions that do not use Scal. The
        ' code draws two 6-unit lines and a miniature of the bar shape chosen by the same Syur2
        ' test: straight legs for Syur2 > 3, otherwise legs with 1-unit inward returns like the
        ' seat-level ends above.
        org(0, 0)
        ptX(1) = 162
        ptY(1) = 46
        ptX(2) = 168
        ptY(2) = 46
        Call kakou11(ptX, ptY, 2, Gasou, Thickness, col, OrgX, OrgY)
        ptX(1) = 162
        ptY(1) = 39
        ptX(2) = 168
        ptY(2) = 39
        Call kakou11(ptX, ptY, 2, Gasou, Thickness, col, OrgX, OrgY)
        If Syur2 > 3 Then
            ptX(1) = 162
            ptY(1) = 29
            ptX(2) = ptX(1)
            ptY(2) = 33
            ptX(3) = 168
            ptY(3) = 33
            ptX(4) = ptX(3)
            ptY(4) = 29
            Call kakou11(ptX, ptY, 4, Gasou, Thickness, col, OrgX, OrgY)
        Else
            ptX(1) = 163
            ptY(1) = 29
            ptX(2) = ptX(1) - 1
            ptY(2) = ptY(1)
            ptX(3) = ptX(2)
            ptY(3) = 33
            ptX(4) = ptX(3) + 6
            ptY(4) = ptY(3)
            ptX(5) = ptX(4)
            ptY(5) = 29
            ptX(6) = ptX(5) - 1
            ptY(6) = ptY(5)
            Call kakou11(ptX, ptY, 6, Gasou, Thickness, col, OrgX, OrgY)
        End If
        ' Passes h44 and the base width b22 multiplied back by Scal, the same conversion used for
        ' dimension text, together with Conc1, Waku1 and Kansu1.
        Call Suryo7(h44 * Scal, b22 * Scal, 0, Conc1, Waku1, Kansu1)
    End Sub
End Class
