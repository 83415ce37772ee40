' Draws one sheet of a box-shaped section in a single long method by sending scaled coordinates to
' shared drawing helpers. It draws the box, a ring above it, the base, hatching-like patterns,
' leaders with text, bar outlines and dots, an elevation between two stepped lines, a side view,
' an assembly sketch and a few fixed sheet lines. It then calls Suryo8. Fixed distances are
' written in real size and divided by Scal, and dimension labels multiply measured spans back by
' Scal. Corner and bar positions are stored early in class-level fields such as x9..x20, up, lft,
' down, rgt and x10..x13, and later groups read them, so the order of the sections matters. Each
' group is preceded by a layer0 call and passes FXa/FYa with a point count to kakou11.
Option Strict Off
Option Explicit On
Partial Public Class Form1
	Inherits System.Windows.Forms.Form

	
	Public Sub P41()
		'.....FXa(),FYa() 座標値........
		Dim FXa(30), FYa(30) As Double
		Dim dm(10, 10) As Double

        Dim D3 As Double
        Dim Str9 As String

        Dim R11 As Double
		Dim dMm As String

        Dim s1 As String

        Dim rr As Double

        Dim f As Double
        Dim n As Integer

        Dim X, Y As Double

        '...........................................
        org(105, 150)

		'----------------------------------
		
		mojisize = mojis / Scal
		
		' Every use divides oft by Scal. With Scal = 10, for example, dimension lines sit 2 units
		' away from the edge they measure.
		oft = 20
        '--------------------------------------------
        R11 = d1 / 2 + t1
        D3 = h11 - (R11) - h22 - h44
        '--------------------------------------------

        Dim H俯6 As Double
        H俯6 = System.Math.Sqrt(R11 ^ 2 - D3 ^ 2)


		layer0("D-STR")
        ' The box outline uses five points that start and end at the bottom-left corner (-b11/2,
        ' 0), so it closes on itself. It is b11 wide and h22 high and is centred on x = 0.
        FXa(1) = -b11 / 2
		FYa(1) = 0
        ' These corners are copied into class-level fields because later dimension, leader and
        ' elevation groups read them. x17/y17 is bottom-left, x15/y15 and x9/y9 are top-left,
        ' x16/y16 is bottom-right, and up is the top edge height.
        x17 = FXa(1)
        y17 = FYa(1)
        FXa(2) = FXa(1)
        FYa(2) = h22
        x15 = FXa(2)
        y15 = FYa(2)
        x9 = FXa(2)
        y9 = FYa(2)
        FXa(3) = FXa(1) + b11
        FYa(3) = FYa(2)
        FXa(4) = FXa(3)
        FYa(4) = FYa(3) - h22
        x16 = FXa(4)
        y16 = FYa(4)
        up = FYa(3)
        FXa(5) = FXa(1)
        FYa(5) = FYa(1)

        ' The count of 5 includes the closing point that repeats point 1.
        Call kakou11(FXa, FYa, 5, Gasou, Thickness, col, OrgX, OrgY)

        FXa(1) = 0
        ' R11 is the outer radius d1/2 + t1. Placing the centre R11 above h33 puts the lowest
        ' point of the outer ring at height h33, which is saved as (x14, y14) for the right-hand
        ' height dimension. For example, h33 = 3, d1 = 6 and t1 = 0.5 give R11 = 3.5 and a centre
        ' at y = 6.5.
        FYa(1) = h33 + R11
        x1 = FXa(1)
        y1 = FYa(1)
        R2 = d1 / 2 + t1
        ' The first en call gets the outer radius d1/2 + t1. The second gets the inner radius d1/2
        ' at the same centre, so the radii differ by t1.
        Call en(FXa(1), FYa(1), R2, col, OrgX, OrgY)
        x14 = 0
        y14 = h33
        FXa(1) = 0
        FYa(1) = h33 + R11
        R2 = d1 / 2
        Call en(FXa(1), FYa(1), R2, col, OrgX, OrgY)

        layer0("D-STR-DIM")
        ' The three dimensions along the centre line chain outer-left to inner-left (t1),
        ' inner-left to inner-right (d1) and inner-right to outer-right (t1). x4 = d1/2 is the
        ' inner right edge only because x1 is 0.
        x2 = x1 - (t1 + d1 / 2)
        y2 = y1
        x3 = x2 + t1
        y3 = y2
        ' Str puts a leading space before non-negative numbers, and Trim removes it so that Len
        ' counts only the characters shown. Subtracting mojisize × Len/2 from the midpoint centres
        ' the text; a 3-character label with mojisize 2 starts 3 units left of the midpoint.
        s1 = Trim(Str(Math.Abs(x2 - x3) * Scal))
        ' The term 0 / Scal is zero, so the text line sits oft/Scal above the centre line.
        Y = y1 - 0 / Scal + oft / Scal
        X = (x2 + x3) / 2 - mojisize * Len(s1) / 2
        Call SnpoH(x2, y2, x3, y3, x2, _
                      y2 - 0 / Scal, X, Y, mojisize, s1, "KANJI", _
                      Gasou, Thickness, col, OrgX, OrgY)
        x4 = d1 / 2
        y4 = y1
        s1 = Trim(Str(Math.Abs(x3 - x4) * Scal))
        Y = y1 - 0 / Scal + oft / Scal
        X = (x3 + x4) / 2 - mojisize * Len(s1) / 2
        Call SnpoH(x3, y3, x4, y4, x3, _
                      y3 - 0 / Scal, X, Y, mojisize, s1, "KANJI", _
                      Gasou, Thickness, col, OrgX, OrgY)
        x5 = x4 + t1
        y5 = y4
        s1 = Trim(Str(Math.Abs(x4 - x5) * Scal))
        Y = y4 - 0 / Scal + oft / Scal
        X = (x4 + x5) / 2 - mojisize * Len(s1) / 2
        Call SnpoH(x4, y4, x5, y5, x4, _
                       y5 - 0 / Scal, X, Y, mojisize, s1, "KANJI", _
                       Gasou, Thickness, col, OrgX, OrgY)


        layer0("D-STR")


        '-------------------------------------------------------
        org(105, 150)
        ' The base outline lies below the box: b22 wide, centred on x = 0, running from y = 0 down
        ' 150/Scal, and closed by repeating point 1. Its corners become x19/y19 (bottom-right),
        ' x20/y20 (bottom-left), lft, rgt and down.
        FXa(1) = -b22 / 2
        FYa(1) = 0
        FXa(2) = FXa(1) + b22
        FYa(2) = FYa(1)
        FXa(3) = FXa(2)
        FYa(3) = FYa(2) - 150 / Scal
        x19 = FXa(3)
        y19 = FYa(3)
        FXa(4) = FXa(3) - b22
        FYa(4) = FYa(3)
        x20 = FXa(4)
        y20 = FYa(4)
        FXa(5) = FXa(1)
        FYa(5) = FYa(1)
        lft = FXa(1)
        down = FYa(3)
        rgt = FXa(2)
        Call kakou11(FXa, FYa, 5, Gasou, Thickness, col, OrgX, OrgY)

        layer0("D-STR-DIM")


        ' The bottom dimension row is drawn oft/Scal below the base, with text 100/Scal lower. It
        ' shows the left overhang (x20 to x17), the box width (x17 to x16) and the right overhang
        ' (x16 to x19). The overall width x20 to x19 goes one row further down, at 200/Scal.
        s1 = Trim(Str(Math.Abs(x20 - x17) * Scal))
        Y = down - 100 / Scal + oft / Scal
        X = (x20 + x17) / 2 - mojisize * Len(s1) / 2
        Call SnpoH(x20, down - oft / Scal, x17, down - oft / Scal, x20, _
        down - 100 / Scal, X, Y, mojisize, s1, "KANJI", Gasou, Thickness, _
        col, OrgX, OrgY)
        s1 = Trim(Str(Math.Abs(x17 - x16) * Scal))
        Y = down - 100 / Scal + oft / Scal
        X = (x17 + x16) / 2 - mojisize * Len(s1) / 2
        Call SnpoH(x17, down - oft / Scal, x16, down - oft / Scal, x17, _
        down - 100 / Scal, X, Y, mojisize, s1, "KANJI", Gasou, Thickness, _
        col, OrgX, OrgY)
        s1 = Trim(Str(Math.Abs(x16 - x19) * Scal))
        Y = down - 100 / Scal + oft / Scal
        X = (x16 + x19) / 2 - mojisize * Len(s1) / 2
        Call SnpoH(x16, down - oft / Scal, x19, down - oft / Scal, x16, _
        down - 100 / Scal, X, Y, mojisize, s1, "KANJI", Gasou, Thickness, _
        col, OrgX, OrgY)
        s1 = Trim(Str(Math.Abs(x20 - x19) * Scal))
        Y = down - 200 / Scal + oft / Scal
        X = (x20 + x19) / 2 - mojisize * Len(s1) / 2
        Call SnpoH(x20, down - oft / Scal, x19, down - oft / Scal, x20, _
        down - 200 / Scal, X, Y, mojisize, s1, "KANJI", Gasou, _
        Thickness, col, OrgX, OrgY)
        ' The left vertical dimensions show the base thickness (y20 to y17) and the box height
        ' (y17 to y15) in one column, and their total y20 to y15 in a column 300/Scal out. The
        ' vertical text is centred with the same mojisize × Len/2 rule.
        s1 = Trim(Str(Math.Abs(y20 - y17) * Scal))
        X = lft - 200 / Scal - oft / Scal
        Y = (y20 + y17) / 2 - mojisize * Len(s1) / 2
        Call SnpoV(lft - oft / Scal, y20, lft - oft / Scal, y17, lft - _
        200 / Scal, y20, X, Y, mojisize, s1, "KANJI", Gasou, Thickness, _
        col, OrgX, OrgY)
        s1 = Trim(Str(Math.Abs(y17 - y15) * Scal))
        X = lft - 200 / Scal - oft / Scal
        Y = (y17 + y15) / 2 - mojisize * Len(s1) / 2
        Call SnpoV(lft - oft / Scal, y17, lft - oft / Scal, y15, lft - _
        200 / Scal, y17, X, Y, mojisize, s1, "KANJI", Gasou, Thickness, _
        col, OrgX, OrgY)
        ' This right-side dimension runs from the box bottom y17 to y14 = h33, the lowest point of
        ' the outer ring.
        s1 = Trim(Str(Math.Abs(y17 - y14) * Scal))
        X = rgt + 100 / Scal - oft / Scal
        Y = (y17 + y14) / 2 - mojisize * Len(s1) / 2
        Call SnpoV(rgt + oft / Scal, y17, rgt + oft / Scal, y14, rgt + _
        100 / Scal, y17, X, Y, mojisize, s1, "KANJI", Gasou, Thickness, _
        col, OrgX, OrgY)
        s1 = Trim(Str(Math.Abs(y20 - y15) * Scal))
        X = lft - 300 / Scal - oft / Scal
        Y = (y20 + y15) / 2 - mojisize * Len(s1) / 2
        Call SnpoV(lft - oft / Scal, y20, lft - oft / Scal, y15, lft - _
        300 / Scal, y20, X, Y, mojisize, s1, "KANJI", Gasou, Thickness, _
        col, OrgX, OrgY)

        ' x40/y40 keep the base's bottom-left corner here and are overwritten later for the
        ' assembly sketch.
        x40 = x20
        y40 = y20

        layer0("D-STR")

        '-----------------------------------
        Kas = 3
        For i = 1 To 3
            For j = 1 To Kas
                ' FXa(4)/FYa(4) still hold the base's bottom-left corner from the last outline.
                ' Centres step by 2·25/Scal, giving offsets of 25, 75 and 125 over Scal on each
                ' axis. With a radius argument of 25/Scal, the 3×3 pattern spans 150/Scal, the
                ' full base depth.
                xx1 = FXa(4) + 25 * ((i * 2) - 1) / Scal
                yy1 = FYa(4) + 25 * ((2 * j) - 1) / Scal
                Call en(xx1, yy1, 25 / Scal, col, OrgX, OrgY)
            Next j
        Next i

        ' Aa1 and Bb11 are both Double for the same reason as FXa and FYa.
        Dim Aa1, Bb11 As Double
        Aa1 = 60
        Bb11 = 300

        For j = 1 To Kas
            ' This column sits at x offset 175/Scal, one step past the third column at 125. It
            ' calls arc2 with angles Aa1 = 60 and Bb11 = 300 instead of en.
            xx1 = FXa(4) + 175 / Scal
            yy1 = FYa(4) + 25 * ((2 * j) - 1) / Scal
            Call arc2(xx1, yy1, 25 / Scal, Aa1, Bb11, Gasou, Thickness, col, OrgX, OrgY)
        Next j

        '----------
        For i = 1 To 3
            For j = 1 To Kas
                ' This mirrors the left pattern from the base's bottom-right corner (FXa(3),
                ' FYa(3)), stepping left. The arc angles below are 240 and 120, which are the left
                ' pair plus 180.
                xx1 = FXa(3) - 25 * ((i * 2) - 1) / Scal
                yy1 = FYa(3) + 25 * ((2 * j) - 1) / Scal
                Call en(xx1, yy1, 25 / Scal, col, OrgX, OrgY)
            Next j
        Next i

        Aa1 = 240
        Bb11 = 120

        For j = 1 To Kas
            xx1 = FXa(3) - 175 / Scal
            yy1 = FYa(3) + 25 * ((2 * j) - 1) / Scal
            Call arc2(xx1, yy1, 25 / Scal, Aa1, Bb11, Gasou, Thickness, col, OrgX, OrgY)
        Next j


        '---------------------------------------------------------
        layer0("D-STR-HTXT")

        ' The leader starts on the outer ring at 45° up-left of the centre, offset by R11/√2 on
        ' each axis. For example, R11 = 3.5 gives offsets of about 2.47.
        xx1 = x1 - (R11 / Math.Sqrt(2))
        yy1 = y1 + (R11 / Math.Sqrt(2))

        ' The leader bends 100/Scal up-left of the box's top-left corner, then runs 1000/Scal left
        ' to where the text starts.
        xx2 = x9 - 100 / Scal
        yy2 = y9 + 100 / Scal

        xx3 = xx2 - 1000 / Scal
        yy3 = yy2

        Call Dlead1(xx1, yy1, xx2, yy2, xx3, yy3, Gasou, Thickness, col, OrgX, OrgY)

        Heights = 60 / Scal
        kaku = 0

        ' The first text line ends with d1 × Scal, the real inner diameter. The second text line
        ' is placed 100/Scal below it.
        s1 = "遠心力鉄筋ｺﾝｸﾘｰﾄ管φ" & Trim(Str(d1 * Scal))
        Call Titles2(xx3, yy3, xx3 + 10, yy3, Heights, kaku, s1, "KANJI", OrgX, OrgY)

        Heights = 60 / Scal
        kaku = 0
        s1 = "JIS A 5303-1種"
        Call Titles2(xx3, yy3 - 100 / Scal, _
                     xx3 + 10, yy3 - 100 / Scal, Heights, kaku, s1, "KANJI", OrgX, OrgY)

        ' The second leader starts inside the box. Its x is three quarters of the way from the
        ' centre to the left wall, and its y is (y9 + y17)/4, which is h22/4 because y17 is 0.
        ' Because yy2 equals yy3, the text height (yy2 + yy3)/2 is just that level.
        xx1 = (3 * x17) / 4
        yy1 = (y9 + y17) / 4
        xx2 = xx1 - (300 / Scal) / Math.Sqrt(2)
        yy2 = yy1
        xx3 = xx2 - 600 / Scal
        yy3 = yy2

        Call Dlead1(xx1, yy1, xx2, yy2, xx3, yy3, Gasou, Thickness, col, OrgX, OrgY)

        Heights = 60 / Scal
        kaku = 0
        s1 = "コンクリート"
        Call Titles2(xx3, (yy2 + yy3) / 2, _
                     xx3 + 10, (yy2 + yy3) / 2, Heights, kaku, s1, "KANJI", OrgX, OrgY)

        ' The third leader starts in the base. x19 is b22/2, so xx1 = -3·b22/8, in the left half,
        ' and y19/2 is halfway down the 150/Scal base. The leader runs down-left at 45° before
        ' turning horizontal.
        xx1 = -(3 * x19) / 4
        yy1 = y19 / 2
        xx2 = xx1 - (300 / Scal) / Math.Sqrt(2)
        yy2 = yy1 - (300 / Scal) / Math.Sqrt(2)
        xx3 = xx2 - 600 / Scal
        yy3 = yy2

        Call Dlead1(xx1, yy1, xx2, yy2, xx3, yy3, Gasou, Thickness, col, OrgX, OrgY)

        Heights = 60 / Scal
        kaku = 0
        s1 = "再生クラッシャーラン"
        Call Titles2(xx3, (yy2 + yy3) / 2, _
                     xx3 + 10, (yy2 + yy3) / 2, Heights, kaku, s1, "KANJI", OrgX, OrgY)

        '---------------------------------------
        layer0("D-STR-STR1")


        ' L1 is the leg length that makes a bar of real length R2l1 fit. The horizontal run is b11
        ' − 140/Scal (70/Scal cover on each side), so 2·L1 = R2l1/Scal − b11 + 140/Scal. With Scal
        ' = 1, R2l1 = 1500 and b11 = 1000 give L1 = 320, and 860 + 2·320 = 1500.
        L1 = (R2l1 / Scal - b11 + 140 / Scal) / 2
        ' The upper bar is an open four-point shape. Its top run lies 70/Scal below the box top
        ' and 70/Scal in from each wall, and its legs hang L1 down.
        FXa(1) = -b11 / 2 + 70 / Scal
        FYa(1) = h22 - L1 - 70 / Scal
        FXa(2) = FXa(1)
        FYa(2) = h22 - 70 / Scal
        FXa(3) = b11 / 2 - 70 / Scal
        FYa(3) = FYa(2)
        FXa(4) = FXa(3)
        FYa(4) = FYa(3) - L1
        Call kakou11(FXa, FYa, 4, Gasou, Thickness, col, OrgX, OrgY)

        ' The lower bar is the upper one turned over. Its run lies 70/Scal above the bottom with
        ' legs rising L1, and it is inset a further 6.5/Scal on each side.
        FXa(1) = -b11 / 2 + 70 / Scal + 6.5 / Scal
        FYa(1) = 70 / Scal + L1
        FXa(2) = FXa(1)
        FYa(2) = 70 / Scal
        FXa(3) = b11 / 2 - 70 / Scal - 6.5 / Scal
        FYa(3) = FYa(2)
        FXa(4) = FXa(3)
        FYa(4) = FYa(3) + L1
        Call kakou11(FXa, FYa, 4, Gasou, Thickness, col, OrgX, OrgY)
        '-----------------------------------


        n = CInt((b11 - 140 / Scal - 2 * jj) / (200 / Scal))
        ' f is the actual pitch. Every spaced dot, elevation line and n×f label below uses f, not
        ' the 200/Scal used to count n.
        f = kk / n
        ' Dots sit 63.5/Scal in from the bottom and from the top, which is the 70/Scal cover less
        ' the 6.5/Scal bar offset.
        y20 = 63.5 / Scal
        x20 = -(b11 / 2) + 70 / Scal
        Call dots(x20, y20, 13 / Scal, OrgX, OrgY)
        y20 = h22 - 63.5 / Scal
        x20 = -(b11 / 2) + 70 / Scal
        ' x10 records the first top dot. x11, x12 and x13 record the second, last-pitch and
        ' right-end positions, which the top dimensions, the elevation view and the blank-text
        ' marks read.
        x10 = x20
        y10 = y20
        ' With jj = 0 the next bar is this one; the jj block below moves x11 on by jj.
        x11 = x20
        Call dots(x20, y20, 13 / Scal, OrgX, OrgY)

        ' When jj is non-zero, extra dots go jj inside the start. With jj = 0 these are skipped
        ' and the pitch dots start straight from the corner dot.
        If jj <> 0 Then
            y20 = 63.5 / Scal
            x20 = -(b11 / 2) + 70 / Scal + jj
            Call dots(x20, y20, 13 / Scal, OrgX, OrgY)
            y20 = h22 - 63.5 / Scal
            x20 = -(b11 / 2) + 70 / Scal + jj
            x11 = x20
            y11 = y20
            Call dots(x20, y20, 13 / Scal, OrgX, OrgY)
        End If

        For i = 1 To n
            y20 = 63.5 / Scal
            ' Pitch dots lie at start + jj + f·i for i = 1..n, on both the bottom and top rows.
            ' After the loop, x20 holds start + jj + f·n.
            x20 = -(b11 / 2) + 70 / Scal + jj + f * i
            Call dots(x20, y20, 13 / Scal, OrgX, OrgY)
            y20 = h22 - 63.5 / Scal
            x20 = -(b11 / 2) + 70 / Scal + jj + f * i
            Call dots(x20, y20, 13 / Scal, OrgX, OrgY)
        Next
        ' With jj = 0 the last pitch bar is the last bar; the jj block below moves x12 on by jj.
        x12 = x20

        If jj <> 0 Then

            y20 = 63.5 / Scal
            ' The second extra dot lies jj beyond the last pitch dot, at start + jj + f·n + jj.
            x20 = -(b11 / 2) + 70 / Scal + jj + f * n + jj
            Call dots(x20, y20, 13 / Scal, OrgX, OrgY)

            y20 = h22 - 63.5 / Scal
            x20 = -(b11 / 2) + 70 / Scal + jj + f * n + jj

            x12 = x20
            y12 = y20

            Call dots(x20, y20, 13 / Scal, OrgX, OrgY)
        End If

        y20 = 63.5 / Scal
        ' The right-end dots are at b11/2 − 70/Scal, with the top one saved as x13/y13.
        x20 = b11 / 2 - 70 / Scal
        Call dots(x20, y20, 13 / Scal, OrgX, OrgY)
        y20 = h22 - 63.5 / Scal
        x20 = b11 / 2 - 70 / Scal
        x13 = x20
        y13 = y20
        Call dots(x20, y20, 13 / Scal, OrgX, OrgY)

        If jj <> 0 Then
            ' The side dots run up both walls at 63.5/Scal in from each side. They use the same jj
            ' and f spacing, measured from 70/Scal above the bottom. x31..x33 keep positions on
            ' the right wall.
            x20 = -(b11 / 2) + 63.5 / Scal
            y20 = 70 / Scal + jj
            Call dots(x20, y20, 13 / Scal, OrgX, OrgY)
            x20 = (b11 / 2) - 63.5 / Scal
            y20 = 70 / Scal + jj
            x31 = x20
            y31 = y20
            Call dots(x20, y20, 13 / Scal, OrgX, OrgY)
        End If

        For i = 1 To n
            x20 = -(b11 / 2) + 63.5 / Scal
            y20 = 70 / Scal + jj + f * i
            Call dots(x20, y20, 13 / Scal, OrgX, OrgY)
            x20 = (b11 / 2) - 63.5 / Scal
            y20 = 70 / Scal + jj + f * i
            x32 = x20
            y32 = y20
            Call dots(x20, y20, 13 / Scal, OrgX, OrgY)
        Next

        If jj <> 0 Then
            x20 = -(b11 / 2) + 63.5 / Scal
            y20 = 70 / Scal + jj + f * n + jj
            Call dots(x20, y20, 13 / Scal, OrgX, OrgY)
            x20 = (b11 / 2) - 63.5 / Scal
            y20 = 70 / Scal + jj + f * n + jj
            x33 = x20
            y33 = y20
            Call dots(x20, y20, 13 / Scal, OrgX, OrgY)
        End If


        '.............................................
        layer0("D-STR-DIM")

        ' Both cover dimensions span exactly 70/Scal, so their labels read 70 whatever Scal is,
        ' apart from floating-point rounding.
        s1 = Trim(Str(Math.Abs(y15 - 70 / Scal - y15) * Scal))
        X = lft - 100 / Scal - oft / Scal
        Y = (y15 - 70 / Scal + y15) / 2 - mojisize * Len(s1) / 2
        Call SnpoV(lft - oft / Scal, y15 - 70 / Scal, lft - oft / Scal, y15, lft - 100 / Scal, y15 - 70 / Scal, X, Y, mojisize, s1, "KANJI", Gasou, Thickness, col, OrgX, OrgY)

        s1 = Trim(Str(Math.Abs(y17 + 70 / Scal - y17) * Scal))
        X = lft - 100 / Scal - oft / Scal
        Y = (y17 + 70 / Scal + y17) / 2 - mojisize * Len(s1) / 2
        Call SnpoV(lft - oft / Scal, y17, lft - oft / Scal, y17 + 70 / Scal, lft - 100 / Scal, y17, X, Y, mojisize, s1, "KANJI", Gasou, Thickness, col, OrgX, OrgY)

        If jj <> 0 Then
            ' With jj set, the left column shows jj at the top, the pitch run n×f in the middle
            ' and jj at the bottom. For n = 4 and f·Scal = 200 the run text reads 4×200=800.
            s1 = Trim(Str(Math.Abs(jj * Scal)))
            X = lft - 100 / Scal - oft / Scal
            Y = (y15 - 70 / Scal + (y15 - 70 / Scal - jj)) / 2 - mojisize * Len(s1) / 2
            Call SnpoV(lft - oft / Scal, y15 - 70 / Scal - jj, lft - oft / Scal, y15 - 70 / Scal, lft - 100 / Scal, y15 - 70 / Scal - jj, X, Y, mojisize, s1, "KANJI", Gasou, Thickness, col, OrgX, OrgY)

            s1 = Trim(Str(n)) & "×" & Trim(Str(f * Scal)) & "=" & Trim(Str(f * n * Scal))


            X = lft - 100 / Scal - oft / Scal
            Y = (y17 + 70 / Scal + jj + (y15 - 70 / Scal - jj)) / 2 - mojisize * Len(s1) / 2
            Call SnpoV(lft - oft / Scal, y17 + 70 / Scal + jj, lft - oft / Scal, y15 - 70 / Scal - jj, lft - 100 / Scal, y17 + 70 / Scal + jj, X, Y, mojisize, s1, "KANJI", Gasou, Thickness, col, OrgX, OrgY)

            s1 = Trim(Str(Math.Abs(jj * Scal)))
            X = lft - 100 / Scal - oft / Scal
            Y = (y17 + 70 / Scal + jj + y17 + 70 / Scal) / 2 - mojisize * Len(s1) / 2
            Call SnpoV(lft - oft / Scal, y17 + 70 / Scal, lft - oft / Scal, y17 + 70 / Scal + jj, lft - 100 / Scal, y17 + 70 / Scal, X, Y, mojisize, s1, "KANJI", Gasou, Thickness, col, OrgX, OrgY)
        Else
            s1 = Trim(Str(n)) & "×" & Trim(Str(f * Scal)) & "=" & Trim(Str(f * n * Scal))

            X = lft - 100 / Scal - oft / Scal
            ' jj is zero in this branch, so the +jj and −jj terms drop out and the span runs from
            ' cover to cover.
            Y = (y17 + 70 / Scal + jj + (y15 - 70 / Scal - jj)) / 2 - mojisize * Len(s1) / 2
            Call SnpoV(lft - oft / Scal, y17 + 70 / Scal + jj, lft - oft / Scal, y15 - 70 / Scal - jj, lft - 100 / Scal, y17 + 70 / Scal + jj, X, Y, mojisize, s1, "KANJI", Gasou, Thickness, col, OrgX, OrgY)
        End If
        '---------------
        s1 = Trim(Str(Math.Abs(x9 - x10) * Scal))
        ' The top dimension row runs along up + oft/Scal, with text 100/Scal higher. It shows the
        ' cover from wall x9 to the first bar x10, the optional jj, the pitch run, the optional
        ' jj, and the cover from x13 to wall x16.
        Y = up + 100 / Scal + oft / Scal
        X = (x9 + x10) / 2 - mojisize * Len(s1) / 2
        Call SnpoH(x9, up + oft / Scal, x10, up + oft / Scal, x9, up + 100 / Scal, X, Y, mojisize, s1, "KANJI", Gasou, Thickness, col, OrgX, OrgY)

        If jj <> 0 Then
            s1 = Trim(Str(Math.Abs(jj) * Scal))
            Y = up + 100 / Scal + oft / Scal

            X = (x10 + x10 + jj) / 2 - mojisize * Len(s1) / 2
            Call SnpoH(x10, up + oft / Scal, x10 + jj, up + oft / Scal, x10, up + 100 / Scal, X, Y, mojisize, s1, "KANJI", Gasou, Thickness, col, OrgX, OrgY)
        End If

        s1 = Trim(Str(n)) & "×" & Trim(Str(f * Scal)) & "=" & Trim(Str(f * n * Scal))
        Y = up + 100 / Scal + oft / Scal
        ' The run text is centred on x10..x13, which is the same centre as the measured span x10 +
        ' jj to x13 − jj, because the two jj offsets are equal.
        X = (x10 + x13) / 2 - mojisize * Len(s1) / 2
        Call SnpoH(x10 + jj, up + oft / Scal, x13 - jj, up + oft / Scal, x10 + jj, up + 100 / Scal, X, Y, mojisize, s1, "KANJI", Gasou, Thickness, col, OrgX, OrgY)

        If jj <> 0 Then
            s1 = Trim(Str(Math.Abs(jj) * Scal))
            Y = up + 100 / Scal + oft / Scal
            X = (x13 - jj + x13) / 2 - mojisize * Len(s1) / 2
            Call SnpoH(x13 - jj, up + oft / Scal, x13, up + oft / Scal, x13 - jj, up + 100 / Scal, X, Y, mojisize, s1, "KANJI", Gasou, Thickness, col, OrgX, OrgY)
        End If

        s1 = Trim(Str(Math.Abs(x13 - x16) * Scal))
        Y = up + 100 / Scal + oft / Scal
        X = (x13 + x16) / 2 - mojisize * Len(s1) / 2
        Call SnpoH(x13, up + oft / Scal, x16, up + oft / Scal, x13, up + 100 / Scal, X, Y, mojisize, s1, "KANJI", Gasou, Thickness, col, OrgX, OrgY)


        layer0("D-STR")

        '------------------ｔａｐ------------------
        yy1 = up + 300 / Scal

        ' This line crosses the box width plus 70/Scal on each side, with a step in the middle. It
        ' rises 50/Scal at x = −70/Scal, runs to +70/Scal while dropping 100/Scal, then rises
        ' 50/Scal. Because 50 − 100 + 50 = 0, it ends back at yy1.
        FXa(1) = -b11 / 2 - 70 / Scal
        FYa(1) = yy1
        FXa(2) = -70 / Scal
        FYa(2) = FYa(1)
        FXa(3) = FXa(2)
        FYa(3) = FYa(2) + 50 / Scal
        FXa(4) = FXa(3) + 140 / Scal
        FYa(4) = FYa(3) - 100 / Scal
        FXa(5) = FXa(4)
        FYa(5) = FYa(4) + 50 / Scal
        FXa(6) = b11 / 2 + 70 / Scal
        FYa(6) = FYa(5)
        Call kakou11(FXa, FYa, 6, Gasou, Thickness, col, OrgX, OrgY)
        '--------------------------------------------
        yy2 = up + 1100 / Scal
        ' The same stepped line is repeated at up + 1100/Scal, 800/Scal above the first. rr keeps
        ' this level for the width dimension further down.
        rr = yy2
        FXa(1) = -b11 / 2 - 70 / Scal
        FYa(1) = yy2
        FXa(2) = -70 / Scal
        FYa(2) = FYa(1)
        FXa(3) = FXa(2)
        FYa(3) = FYa(2) + 50 / Scal
        FXa(4) = FXa(3) + 140 / Scal
        FYa(4) = FYa(3) - 100 / Scal
        FXa(5) = FXa(4)
        FYa(5) = FYa(4) + 50 / Scal
        FXa(6) = b11 / 2 + 70 / Scal
        FYa(6) = FYa(5)
        Call kakou11(FXa, FYa, 6, Gasou, Thickness, col, OrgX, OrgY)

        ' Vertical lines between the two stepped lines form an elevation. The walls x9 and x16 go
        ' on D-STR, and the bar lines at x10, x10 + jj, the pitch positions, x13 − jj and x13 go
        ' on D-STR-STR1.
        FXa(1) = x9
        FYa(1) = yy1
        FXa(2) = FXa(1)
        FYa(2) = yy2
        Call kakou11(FXa, FYa, 2, Gasou, Thickness, col, OrgX, OrgY)
        layer0("D-STR-STR1")

        FXa(1) = x10
        FYa(1) = yy1
        FXa(2) = FXa(1)
        FYa(2) = yy2
        Call kakou11(FXa, FYa, 2, Gasou, Thickness, col, OrgX, OrgY)

        If jj <> 0 Then
            FXa(1) = x10 + jj
            FYa(1) = yy1
            FXa(2) = FXa(1)
            FYa(2) = yy2
            Call kakou11(FXa, FYa, 2, Gasou, Thickness, col, OrgX, OrgY)
        End If

        ' i runs only to n − 1. The lines drawn after the loop are at x13 − jj and x13.
        For i = 1 To n - 1
            FXa(1) = x10 + jj + f * i
            FYa(1) = yy1
            FXa(2) = FXa(1)
            FYa(2) = yy2
            Call kakou11(FXa, FYa, 2, Gasou, Thickness, col, OrgX, OrgY)
        Next

        If jj <> 0 Then
            FXa(1) = x13 - jj
            FYa(1) = yy1
            FXa(2) = FXa(1)
            FYa(2) = yy2
            Call kakou11(FXa, FYa, 2, Gasou, Thickness, col, OrgX, OrgY)
        End If

        FXa(1) = x13
        FYa(1) = yy1
        FXa(2) = FXa(1)
        FYa(2) = yy2
        Call kakou11(FXa, FYa, 2, Gasou, Thickness, col, OrgX, OrgY)

        layer0("D-STR")
        FXa(1) = x16
        FYa(1) = yy1
        FXa(2) = FXa(1)
        FYa(2) = yy2
        Call kakou11(FXa, FYa, 2, Gasou, Thickness, col, OrgX, OrgY)

        layer0("D-STR-STR1")
        ' Four horizontal lines at yy1 + 100, 300, 500 and 700 over Scal run from x10 to x13 when
        ' jj is set, or to x12 otherwise. Their levels are saved in y25..y28 for the spacing
        ' dimensions.
        If jj <> 0 Then
            FXa(1) = x10
            FYa(1) = yy1 + 100 / Scal
            x25 = FXa(1)
            y25 = FYa(1)
            FXa(2) = x13
            FYa(2) = FYa(1)

            Call kakou11(FXa, FYa, 2, Gasou, Thickness, col, OrgX, OrgY)

            FXa(1) = x10
            FYa(1) = yy1 + 300 / Scal
            x26 = FXa(1)
            y26 = FYa(1)
            FXa(2) = x13
            FYa(2) = FYa(1)

            Call kakou11(FXa, FYa, 2, Gasou, Thickness, col, OrgX, OrgY)

            FXa(1) = x10
            FYa(1) = yy1 + 500 / Scal
            x27 = FXa(1)
            y27 = FYa(1)
            FXa(2) = x13
            FYa(2) = FYa(1)

            Call kakou11(FXa, FYa, 2, Gasou, Thickness, col, OrgX, OrgY)


            FXa(1) = x10
            FYa(1) = yy1 + 700 / Scal

            y28 = FYa(1)
            FXa(2) = x13
            FYa(2) = FYa(1)

            Call kakou11(FXa, FYa, 2, Gasou, Thickness, col, OrgX, OrgY)
        Else
            FXa(1) = x10
            FYa(1) = yy1 + 100 / Scal
            x25 = FXa(1)
            y25 = FYa(1)
            FXa(2) = x12
            FYa(2) = FYa(1)

            Call kakou11(FXa, FYa, 2, Gasou, Thickness, col, OrgX, OrgY)

            FXa(1) = x10
            FYa(1) = yy1 + 300 / Scal
            x26 = FXa(1)
            y26 = FYa(1)
            FXa(2) = x12
            FYa(2) = FYa(1)

            Call kakou11(FXa, FYa, 2, Gasou, Thickness, col, OrgX, OrgY)

            FXa(1) = x10
            FYa(1) = yy1 + 500 / Scal
            x27 = FXa(1)
            y27 = FYa(1)
            FXa(2) = x12
            FYa(2) = FYa(1)

            Call kakou11(FXa, FYa, 2, Gasou, Thickness, col, OrgX, OrgY)


            FXa(1) = x10
            FYa(1) = yy1 + 700 / Scal

            y28 = FYa(1)
            FXa(2) = x12
            FYa(2) = FYa(1)

            Call kakou11(FXa, FYa, 2, Gasou, Thickness, col, OrgX, OrgY)
        End If
        '------------------------------------
        layer0("D-STR-DIM")

        ' The left spacing dimensions span y25 to y26 and y26 to y27. Each gap is 200/Scal, so
        ' both labels read 200.
        s1 = Trim(Str(Math.Abs(y25 - y26) * Scal))
        X = lft - 200 / Scal - oft / Scal
        Y = (y25 + y26) / 2 - mojisize * Len(s1) / 2
        Call SnpoV(lft - oft / Scal, y25, lft - oft / Scal, y26, lft - 200 / Scal, _
                       y25, X, Y, mojisize, s1, "KANJI", Gasou, Thickness, col, OrgX, OrgY)

        s1 = Trim(Str(Math.Abs(y26 - y27) * Scal))
        X = lft - 200 / Scal - oft / Scal
        Y = (y26 + y27) / 2 - mojisize * Len(s1) / 2
        Call SnpoV(lft - oft / Scal, y26, lft - oft / Scal, y27, lft - 200 / Scal, _
                       y26, X, Y, mojisize, s1, "KANJI", Gasou, Thickness, col, OrgX, OrgY)

        ' The overall width b11 (x9 to x16) is dimensioned above the upper stepped line at rr.
        s1 = Trim(Str(Math.Abs(x9 - x16) * Scal))
        Y = rr + 200 / Scal + oft / Scal
        X = (x9 + x16) / 2 - mojisize * Len(s1) / 2
        Call SnpoH(x9, rr + oft / Scal, x16, rr + oft / Scal, x9, rr + 200 / Scal + oft / Scal, X, Y, mojisize, s1, "KANJI", Gasou, Thickness, col, OrgX, OrgY)

        If jj <> 0 Then
            ' heikosunp2 gets a start x and the level midway between y26 and y27. The groups are
            ' jj from x10, then f with n from x10 + jj, then jj from x10 + jj + f·n. The outer two
            ' are drawn only when jj is non-zero.
            Call heikosunp2(x10, (y26 + y27) / 2, 0 / Scal, 0 / Scal, jj, 1, 1, OrgX, OrgY)
        End If
        Call heikosunp2(x10 + jj, (y26 + y27) / 2, 0 / Scal, 0 / Scal, f, n, 1, OrgX, OrgY)

        If jj <> 0 Then
            Call heikosunp2(x10 + jj + f * n, _
                             (y26 + y27) / 2, 200 / Scal, 0 / Scal, jj, 2, 1, OrgX, OrgY)
        End If
        s1 = " "
        X = lft - 200 / Scal - oft / Scal
        Y = (y25 + y26) / 2 - mojisize * Len(s1) / 2
        ' SnpoV gets a blank label spanning y25 to y27 at x = x12/2. A horizontal line then runs
        ' from that x, at the y25–y26 midpoint, out to x16 + 400/Scal, beside the R2 mark placed
        ' below.
        Call SnpoV(x12 / 2, y25, x12 / 2, y27, x12 / 2, y25, X, Y, mojisize, s1, "KANJI", Gasou, Thickness, col, OrgX, OrgY)
        FXa(1) = x12 / 2
        FYa(1) = (y26 + y25) / 2
        FXa(2) = x16 + 400 / Scal
        FYa(2) = FYa(1)

        Call kakou11(FXa, FYa, 2, Gasou, Thickness, col, OrgX, OrgY)


        s1 = " "
        X = lft - 200 / Scal - oft / Scal
        Y = (y26 + y28) / 2 - mojisize * Len(s1) / 2
        ' The same pattern is repeated at x11/2 from y26 to y28. Its line runs from x16 at the
        ' y26–y27 midpoint, beside the R1 mark.
        Call SnpoV(x11 / 2, y26, x11 / 2, y28, x11 / 2, y26, X, Y, mojisize, s1, "KANJI", Gasou, Thickness, col, OrgX, OrgY)
        FXa(1) = x16
        FYa(1) = (y27 + y26) / 2
        FXa(2) = x16 + 400 / Scal
        FYa(2) = FYa(1)

        Call kakou11(FXa, FYa, 2, Gasou, Thickness, col, OrgX, OrgY)


        Heights = 60 / Scal
        kaku = 0
        Str9 = "R2"
        x2 = x16 + 150 / Scal
        y2 = (y26 + y25) / 2
        R1 = 60 / Scal
        dMm = "D13"
        ' The MaruMoji marks sit 150/Scal right of the wall, each with radius argument 60/Scal and
        ' text D13. R2 is at the y25–y26 midpoint and R1 at the y26–y27 midpoint.
        Call MaruMoji(x2 - 0 / Scal, y2, _
         R1, Heights, kaku, Str9, dMm)


        Heights = 60 / Scal
        kaku = 0
        Str9 = "R1"
        x2 = x16 + 150 / Scal
        y2 = (y26 + y27) / 2
        R1 = 60 / Scal
        dMm = "D13"
        Call MaruMoji(x2 - 0 / Scal, y2, _
         R1, Heights, kaku, Str9, dMm)

        '-----------------////////////////////////////////////////////////////////////
        layer0("D-STR")
        x30 = rgt + 300 / Scal
        FXa(1) = x30
        FYa(1) = y17 - 100 / Scal
        FXa(2) = FXa(1)
        FYa(2) = (y15 + y17) / 2 - 100 / Scal
        FXa(3) = FXa(2) - 50 / Scal
        FYa(3) = FYa(2)
        FXa(4) = FXa(3) + 100 / Scal
        FYa(4) = FYa(3) + 200 / Scal
        FXa(5) = FXa(4) - 50 / Scal
        FYa(5) = FYa(4)
        FXa(6) = FXa(5)
        FYa(6) = y15 + 100 / Scal
        Call kakou11(FXa, FYa, 6, Gasou, Thickness, col, OrgX, OrgY)

        FXa(1) = x30 + 600 / Scal
        FYa(1) = y17 - 100 / Scal
        FXa(2) = FXa(1)
        FYa(2) = (y15 + y17) / 2 - 100 / Scal
        FXa(3) = FXa(2) - 50 / Scal
        FYa(3) = FYa(2)
        FXa(4) = FXa(3) + 100 / Scal
        FYa(4) = FYa(3) + 200 / Scal
        FXa(5) = FXa(4) - 50 / Scal
        FYa(5) = FYa(4)
        FXa(6) = FXa(5)
        FYa(6) = y15 + 100 / Scal
        Call kakou11(FXa, FYa, 6, Gasou, Thickness, col, OrgX, OrgY)

        FXa(1) = x30
        FYa(1) = y15
        FXa(2) = FXa(1) + 600 / Scal
        FYa(2) = FYa(1)
        Call kakou11(FXa, FYa, 2, Gasou, Thickness, col, OrgX, OrgY)
        layer0("D-STR-STR1")

        FXa(1) = x30
        FYa(1) = y15 - 70 / Scal
        FXa(2) = FXa(1) + 600 / Scal
        FYa(2) = FYa(1)
        Call kakou11(FXa, FYa, 2, Gasou, Thickness, col, OrgX, OrgY)

        If jj <> 0 Then
            FXa(1) = x30
            FYa(1) = y15 - 70 / Scal - jj
            FXa(2) = FXa(1) + 600 / Scal
            FYa(2) = FYa(1)
            Call kakou11(FXa, FYa, 2, Gasou, Thickness, col, OrgX, OrgY)

            ' The spaced lines lie at y17 + 70/Scal + jj + i·f for i = 1..n. The jj branch also
            ' adds lines at y15 − 70/Scal − jj and at y17 + 70/Scal + jj, while the else branch
            ' has jj = 0.
            For i = 1 To n
                FXa(1) = x30
                FYa(1) = y17 + 70 / Scal + jj + i * f
                FXa(2) = FXa(1) + 600 / Scal
                FYa(2) = FYa(1)
                Call kakou11(FXa, FYa, 2, Gasou, Thickness, col, OrgX, OrgY)
            Next
            FXa(1) = x30
            FYa(1) = y17 + 70 / Scal + jj
            FXa(2) = FXa(1) + 600 / Scal
            FYa(2) = FYa(1)
            Call kakou11(FXa, FYa, 2, Gasou, Thickness, col, OrgX, OrgY)
        Else
            For i = 1 To (n)
                FXa(1) = x30
                FYa(1) = y17 + 70 / Scal + jj + i * f
                FXa(2) = FXa(1) + 600 / Scal
                FYa(2) = FYa(1)
                Call kakou11(FXa, FYa, 2, Gasou, Thickness, col, OrgX, OrgY)
            Next
        End If

        '-------------------------------
        FXa(1) = x30
        ' The bottom bar line at y17 + 70/Scal is drawn in both branches, after the If.
        FYa(1) = y17 + 70 / Scal
        FXa(2) = FXa(1) + 600 / Scal
        FYa(2) = FYa(1)
        Call kakou11(FXa, FYa, 2, Gasou, Thickness, col, OrgX, OrgY)
        '------------------------------------
        layer0("D-STR")

        FXa(1) = x30
        FYa(1) = y17
        FXa(2) = FXa(1) + 600 / Scal
        FYa(2) = FYa(1)
        Call kakou11(FXa, FYa, 2, Gasou, Thickness, col, OrgX, OrgY)
        '------------------------------------
        layer0("D-STR-STR1")

        ' Three pairs of legs sit at x30 + 100, 300 and 500 over Scal. In each pair, one leg rises
        ' L1 from the bottom bar line and the other hangs L1 from the top bar line, shifted
        ' 13/Scal right.
        FXa(1) = x30 + 100 / Scal
        FYa(1) = y17 + 70 / Scal
        FXa(2) = FXa(1)
        FYa(2) = FYa(1) + L1
        Call kakou11(FXa, FYa, 2, Gasou, Thickness, col, OrgX, OrgY)

        FXa(1) = x30 + 100 / Scal + 13 / Scal
        FYa(1) = y15 - 70 / Scal
        FXa(2) = FXa(1)
        FYa(2) = FYa(1) - L1
        Call kakou11(FXa, FYa, 2, Gasou, Thickness, col, OrgX, OrgY)
        '--------------------
        FXa(1) = x30 + 300 / Scal
        FYa(1) = y17 + 70 / Scal
        FXa(2) = FXa(1)
        FYa(2) = FYa(1) + L1
        Call kakou11(FXa, FYa, 2, Gasou, Thickness, col, OrgX, OrgY)

        FXa(1) = x30 + 300 / Scal + 13 / Scal
        FYa(1) = y15 - 70 / Scal
        FXa(2) = FXa(1)
        FYa(2) = FYa(1) - L1
        Call kakou11(FXa, FYa, 2, Gasou, Thickness, col, OrgX, OrgY)

        '******************************
        FXa(1) = x30 + 500 / Scal
        FYa(1) = y17 + 70 / Scal
        FXa(2) = FXa(1)
        FYa(2) = FYa(1) + L1
        Call kakou11(FXa, FYa, 2, Gasou, Thickness, col, OrgX, OrgY)

        FXa(1) = x30 + 500 / Scal + 13 / Scal
        FYa(1) = y15 - 70 / Scal
        FXa(2) = FXa(1)
        FYa(2) = FYa(1) - L1
        Call kakou11(FXa, FYa, 2, Gasou, Thickness, col, OrgX, OrgY)


        '//////////////////////////////////////////////////////////////////////////////////
        layer0("D-STR-DIM")


        s1 = " "
        Y = up + 100 / Scal + oft / Scal
        X = (x11 + x12) / 2 - mojisize * Len(s1) / 2
        ' Blank-text horizontal dimensions mark the leg gaps 100–300 and 300–500. This pair sits
        ' 100/Scal above the bottom bar line, and the next pair sits 100/Scal below the top bar
        ' line, shifted 13/Scal.
        Call SnpoH(x30 + 100 / Scal, y17 + 70 / Scal + 100 / Scal, x30 + 300 / Scal, y17 + 70 / Scal + 100 / Scal, x30 + 100 / Scal, y17 + 70 / Scal + 100 / Scal, X, Y, mojisize, s1, "KANJI", Gasou, Thickness, col, OrgX, OrgY)

        s1 = " "
        Y = up + 100 / Scal + oft / Scal
        X = (x11 + x12) / 2 - mojisize * Len(s1) / 2
        Call SnpoH(x30 + 300 / Scal, y17 + 70 / Scal + 100 / Scal, x30 + 500 / Scal, y17 + 70 / Scal + 100 / Scal, x30 + 300 / Scal, y17 + 70 / Scal + 100 / Scal, X, Y, mojisize, s1, "KANJI", Gasou, Thickness, col, OrgX, OrgY)


        '----

        s1 = " "
        Y = up + 100 / Scal + oft / Scal
        X = (x11 + x12) / 2 - mojisize * Len(s1) / 2
        Call SnpoH(x30 + 100 / Scal + 13 / Scal, y15 - 70 / Scal - 100 / Scal, x30 + 300 / Scal + 13 / Scal, y15 - 70 / Scal - 100 / Scal, x30 + 100 / Scal + 13 / Scal, y15 - 70 / Scal - 100 / Scal, X, Y, mojisize, s1, "KANJI", Gasou, Thickness, col, OrgX, OrgY)

        s1 = " "
        Y = up + 100 / Scal + oft / Scal
        X = (x11 + x12) / 2 - mojisize * Len(s1) / 2
        Call SnpoH(x30 + 300 / Scal + 13 / Scal, y15 - 70 / Scal - 100 / Scal, x30 + 500 / Scal + 13 / Scal, y15 - 70 / Scal - 100 / Scal, x30 + 300 / Scal + 13 / Scal, y15 - 70 / Scal - 100 / Scal, X, Y, mojisize, s1, "KANJI", Gasou, Thickness, col, OrgX, OrgY)
        '--
        FXa(1) = x30 + 400 / Scal
        ' This line starts 100/Scal below the top bar line at x30 + 400/Scal, drops to y17 −
        ' 300/Scal and then runs 430/Scal right. The R2 mark is placed at its bend.
        FYa(1) = y15 - 70 / Scal - 100 / Scal
        FXa(2) = FXa(1)
        FYa(2) = y17 - 300 / Scal
        FXa(3) = FXa(2) + 430 / Scal
        FYa(3) = FYa(2)
        Call kakou11(FXa, FYa, 3, Gasou, Thickness, col, OrgX, OrgY)


        If jj <> 0 Then
            ' The heikosunp1 calls step downward from the top bar line y15 − 70/Scal: jj, f, the
            ' run of n f-spacings, f, and jj again. Each call starts lower by the spacings passed
            ' before it. Without jj, the jj terms are zero and the two jj calls are left out.
            Call heikosunp1(x30 + 200 / Scal, y15 - 70 / Scal, _
              370 / Scal, 400 / Scal, jj, 1, -1, OrgX, OrgY)
            Call heikosunp1(x30 + 200 / Scal, y15 - 70 / Scal - jj, _
              370 / Scal, 400 / Scal, f, 1, -1, OrgX, OrgY)
            Call heikosunp1(x30 + 200 / Scal, y15 - 70 / Scal - jj - f, _
              370 / Scal, 400 / Scal, f, n, -1, OrgX, OrgY)
            Call heikosunp1(x30 + 200 / Scal, y15 - 70 / Scal - jj - f * n, _
              370 / Scal, 400 / Scal, f, 1, -1, OrgX, OrgY)
            Call heikosunp1(x30 + 200 / Scal, y15 - 70 / Scal - jj - f * n - jj, _
              370 / Scal, 400 / Scal, jj, 1, -1, OrgX, OrgY)
        Else
            Call heikosunp1(x30 + 200 / Scal, y15 - 70 / Scal - jj, _
              370 / Scal, 400 / Scal, f, 1, -1, OrgX, OrgY)
            Call heikosunp1(x30 + 200 / Scal, y15 - 70 / Scal - jj - f, _
              370 / Scal, 400 / Scal, f, n, -1, OrgX, OrgY)
            Call heikosunp1(x30 + 200 / Scal, y15 - 70 / Scal - jj - f * n, _
              370 / Scal, 400 / Scal, f, 1, -1, OrgX, OrgY)
        End If

        ' This short line runs 400/Scal left from x30 + 200/Scal at y17 − 300/Scal. R1 is marked
        ' at its left end, x30 − 200/Scal.
        FXa(1) = x30 + 200 / Scal
        FYa(1) = y17 - 300 / Scal
        FXa(2) = FXa(1) - 400 / Scal
        FYa(2) = FYa(1)
        Call kakou11(FXa, FYa, 2, Gasou, Thickness, col, OrgX, OrgY)

        Heights = 60 / Scal
        kaku = 0
        Str9 = "R1"
        x2 = x30 - 200 / Scal
        y2 = y17 - 300 / Scal
        R1 = 60 / Scal
        dMm = "D13"
        Call MaruMoji(x2 - 0 / Scal, y2, _
         R1, Heights, kaku, Str9, dMm)


        Heights = 60 / Scal
        kaku = 0
        Str9 = "R2"
        x2 = x30 + 400 / Scal
        y2 = y17 - 300 / Scal
        R1 = 60 / Scal
        dMm = "D13"
        Call MaruMoji(x2 - 0 / Scal, y2, _
         R1, Heights, kaku, Str9, dMm)
        '------------------------------------
        s1 = "200"
        ' The label is the literal "200", which matches the 200/Scal gap between legs at 100 and
        ' 300 and between 300 and 500.
        Y = y15 + 100 / Scal + oft / Scal
        X = x30 + 200 / Scal - mojisize * Len(s1) / 2
        Call SnpoH(x30 + 100 / Scal, y15 + oft / Scal, _
            x30 + 300 / Scal, y15 + oft / Scal, x30 + 100 / Scal, _
                    y15 + oft / Scal + 100 / Scal, X, Y, mojisize, s1, _
                                    "KANJI", Gasou, Thickness, col, OrgX, OrgY)

        s1 = "200"
        Y = y15 + 100 / Scal + oft / Scal
        X = x30 + 400 / Scal - mojisize * Len(s1) / 2
        Call SnpoH(x30 + 300 / Scal, y15 + oft / Scal, _
            x30 + 500 / Scal, y15 + oft / Scal, x30 + 300 / Scal, _
                    y15 + oft / Scal + 100 / Scal, X, Y, mojisize, s1, _
                                    "KANJI", Gasou, Thickness, col, OrgX, OrgY)
        '---------------------------------------------------------------------
        layer0("D-STR-STR1")


        ' L1 is recomputed with the same formula from the same fields as before.
        L1 = (R2l1 / Scal - b11 + 140 / Scal) / 2

        ' x40 lies b11/2 right of x30 + 100/Scal, and y40 lies h22 above y15 + 100/Scal. This
        ' places the sketch's upper bar with its top run at y40 − 70/Scal.
        x40 = x30 + 100 / Scal + b11 / 2
        y40 = y15 + 100 / Scal + h22

        FXa(1) = x40 - (b11 / 2) + 70 / Scal
        FYa(1) = y40 - 70 / Scal - L1
        FXa(2) = FXa(1)
        FYa(2) = FYa(1) + L1
        FXa(3) = FXa(2) + (b11 - 140 / Scal)
        FYa(3) = FYa(2)
        FXa(4) = FXa(3)
        FYa(4) = FYa(3) - L1
        Call kakou11(FXa, FYa, 4, Gasou, Thickness, col, OrgX, OrgY)


        ' x1/y1 are overwritten with the sketch's top-left bend for the title placed 100/Scal
        ' above it. The ring centre they held is not read again in this method.
        x1 = FXa(2)
        y1 = FYa(2)

        Heights = 60 / Scal
        layer0("D-STR-TXT")
        kaku = 0
        s1 = "       鉄筋組立図"
        Call Titles2(x1, y1 + 100 / Scal, _
                     x1 + 10, y1 + 100 / Scal, Heights, kaku, s1, "KANJI", OrgX, OrgY)

        '************************************************************************
        layer0("D-STR-STR1")

        ' The sketch's lower bar starts 140/Scal above y40 − h22, is shifted 6.5/Scal right and
        ' has legs rising L1. Point 2 is set before point 1, but kakou11 still receives the points
        ' in index order 1 to 4.
        FXa(2) = x40 - (b11 / 2) + 70 / Scal + 6.5 / Scal
        FYa(2) = y40 - h22 + 140 / Scal
        FXa(1) = FXa(2)
        FYa(1) = FYa(2) + L1
        FXa(3) = FXa(2) + (b11 - 140 / Scal)
        FYa(3) = FYa(2)
        FXa(4) = FXa(3)
        FYa(4) = FYa(3) + L1
        Call kakou11(FXa, FYa, 4, Gasou, Thickness, col, OrgX, OrgY)

        '****************************************************************************************

        org(0, 0)

        ' After org(0, 0), these coordinates are fixed sheet values not divided by Scal. Two
        ' horizontal lines run from x 162 to 168 at y 46 and 39, followed by an open three-sided
        ' outline down to y 35.
        FXa(1) = 162
        FYa(1) = 46
        FXa(2) = 168
        FYa(2) = 46
        Call kakou11(FXa, FYa, 2, Gasou, Thickness, col, OrgX, OrgY)

        FXa(1) = 162
        FYa(1) = 39
        FXa(2) = 168
        FYa(2) = 39
        Call kakou11(FXa, FYa, 2, Gasou, Thickness, col, OrgX, OrgY)

        FXa(1) = 162
        FYa(1) = 35
        FXa(2) = FXa(1)
        FYa(2) = 39
        FXa(3) = 168
        FYa(3) = 39
        FXa(4) = FXa(3)
        FYa(4) = 35
        Call kakou11(FXa, FYa, 4, Gasou, Thickness, col, OrgX, OrgY)
        ' Suryo8 receives h44 and b22 converted back to real size by Scal, a zero, and the Conc1,
        ' Waku1 and Kansu1 fields.
        Call Suryo8(h44 * Scal, _
                                b22 * Scal, 0, Conc1, Waku1, Kansu1)

	End Sub
End Class
