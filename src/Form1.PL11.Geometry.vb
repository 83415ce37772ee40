' Draws one dimensioned cross-section drawing and supplies the small geometry and DXF helpers it
' relies on. PL11 builds each outline in the NX/NY point arrays (points from index 1) and hands
' them to kakou11 with a point count, then adds circles, arcs, leaders, text and vertical and
' horizontal dimension lines. Most lengths are divided by Scal, and every call draws relative to
' the shared origin OrgX/OrgY that org sets. PL11 writes many shared coordinates (x1..x12,
' y1..y11, lft, rgt, up, down) while drawing outlines, and the later dimension and leader calls
' read them, so the outline steps must run first. hori and virti find points along and across a
' line, arrow uses both for an arrowhead, and ENDXF writes one CIRCLE entity to the open file
' fileno.
Imports System.Data.OleDb

Imports System.Math
Imports Microsoft.VisualBasic.FileIO

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    '図面枠関連




    Sub PL11()
        Dim Rosen As String

        Dim NX(), NY() As Double
        Dim NN(,) As Double
        Dim Xa, Ya, x, y As Double
        Dim a, d, aZahyou, bZahyou As Double

        ' Both arrays hold indices 0..30 and are reused for every outline; kakou11 only gets the
        ' count, so entries left over from an earlier shape beyond that count are ignored.
        NX = New Double(30) {}
        NY = New Double(30) {}

        NN = New Double(10, 10) {}

        Call org(90, 180)

        ' Text height in drawing units, used both as label size and to centre dimension text by
        ' string length.
        mojisize = Mojis / Scal


        ' Gap between the measured geometry and the start of each extension line; it is divided by
        ' Scal at each use.
        oft = 20

        Call layer0("D-STR")
        NX(1) = 0
        NY(1) = 0

        x1 = NX(1)
        y1 = NY(1)

        NX(2) = NX(1)
        NY(2) = h22 + 60 / Scal


        x2 = NX(2)
        y2 = NY(2)

        NX(3) = NX(2) + 50 / Scal
        NY(3) = NY(2)

        x3 = NX(3)
        y3 = NY(3)

        ' y11 sits h1 above the top of the first line and serves as the upper end of several
        ' vertical dimensions below.
        y11 = NY(2) + h1

        Call kakou11(NX, NY, 3, Gasou, Thickness, col, OrgX, OrgY)

        ' Closed five-point rectangle, b22+b33+5/Scal wide and 10/Scal high; point 5 repeats point
        ' 1 to close it.
        NX(1) = 50 / Scal
        NY(1) = h22

        x5 = NX(1)
        y5 = NY(1)

        NX(2) = NX(1)
        NY(2) = NY(1) + 10 / Scal

        x4 = NX(2)
        y4 = NY(2)


        NX(3) = NX(2) + b22 + b33 + 5 / Scal
        NY(3) = NY(2)

        ' The end of that rectangle's top edge, shifted by the org(90, 180) offset, is kept in x,
        ' y and later becomes the origin for the head section.
        x = NX(3) + 90
        y = NY(3) + 180

        NX(4) = NX(3)
        NY(4) = NY(3) - 10 / Scal


        NX(5) = NX(1)
        NY(5) = NY(1)

        Call kakou11(NX, NY, 5, Gasou, Thickness, col, OrgX, OrgY)

        NX(1) = b22 + b33 + 50 / Scal
        NY(1) = h22 + 60 / Scal

        x6 = NX(1)
        y6 = NY(1)

        NX(2) = NX(1) + b1
        ' NY(2) is set to t1 directly rather than relative to NY(1), so this edge slopes from the
        ' raised start down to height t1.
        NY(2) = t1

        x7 = NX(2)
        y7 = NY(2)

        NX(3) = NX(2)
        NY(3) = NY(2) - t1

        x8 = NX(3)
        y8 = NY(3)

        NX(4) = NX(3) - b11
        NY(4) = NY(3)

        ' x12 lies b33 left of the sloped outline's start and marks a break point for the top
        ' dimension row.
        x12 = NX(1) - b33

        Call kakou11(NX, NY, 4, Gasou, Thickness, col, OrgX, OrgY)

        'HATCH
        'ハッチ 
        aZahyou = (y7 - y6) / (x7 - x6)
        ' Slope of the x6-x7 edge; it needs x7 <> x6, which holds while b1 is nonzero. xx1 and xx2
        ' are fractions of the sum x6+x7, e.g. x6=10, x7=20 gives xx1=11.25 and xx2=15.
        xx1 = 0.375 * (x6 + x7)
        xx2 = 0.5 * (x6 + x7)

        bZahyou = y6 - aZahyou * x6

        ' Both leader points lie on the sloped edge raised by 1 unit, so the "6%" mark follows the
        ' slope just above it.
        yy1 = aZahyou * xx1 + bZahyou + 1
        yy2 = aZahyou * xx2 + bZahyou + 1


        xx1 = xx1
        yy1 = yy1

        xx2 = xx2
        yy2 = yy2

        ' The third leader point equals the second, so the leader has no horizontal tail.
        xx3 = xx2
        yy3 = yy2

        Call Dlead1(xx1, yy1, xx2, yy2, xx3, yy3, Gasou, Thickness, col, OrgX, OrgY)


        Heights = 40 / Scal
        kaku = 0
        Rosen = "6%"
        Call Titles2((xx1 + xx2) / 2, (yy2 + yy3) / 2, xx1 + 10, (yy2 + yy3) / 2, Heights, kaku, ((Rosen)), "KANJI", OrgX, OrgY)

        ' Base rectangle b44 wide and 100/Scal deep; lft and rgt record its x extent so vertical
        ' dimensions sit outside it, and up/down set the horizontal dimension rows.
        NX(1) = -50 / Scal
        NY(1) = 0

        lft = NX(1)

        NX(2) = NX(1) + b44
        NY(2) = NY(1)

        rgt = NX(2)

        NX(3) = NX(2)
        NY(3) = NY(2) - 100 / Scal

        x10 = NX(3)
        y10 = NY(3)


        NX(4) = NX(3) - b44
        NY(4) = NY(3)

        x9 = NX(4)
        y9 = NY(4)

        down = NY(4)
        up = NY(4) + h33

        NX(5) = NX(1)
        NY(5) = NY(1)
        Call kakou11(NX, NY, 5, Gasou, Thickness, col, OrgX, OrgY)

        ' Kas is the number of rows. Centres step 50/Scal apart from 25/Scal, e.g. Scal=1 gives x
        ' offsets 25, 75, 125 and y offsets 25, 75, so circles of radius 25/Scal touch their
        ' neighbours.
        Kas = 2

        For i = 1 To 3
            For j = 1 To Kas
                xx1 = NX(4) + 25 * (i * 2 - 1) / Scal
                yy1 = NY(4) + 25 * (2 * j - 1) / Scal
                Call en(xx1, yy1, 25 / Scal, col, OrgX, OrgY)
            Next

        Next

        ' The arc centre at 175/Scal is the next position in the same 50/Scal pitch after the last
        ' full circle.
        a = 60
        d = 300

        For j = 1 To Kas
            xx1 = NX(4) + 175 / Scal
            yy1 = NY(4) + 25 * (2 * j - 1) / Scal
            Call arc2(xx1, yy1, 25 / Scal, a, d, Gasou, Thickness, col, OrgX, OrgY)
        Next

        ' Same pattern mirrored from the right-hand corner NX(3), with x offsets subtracted.
        For i = 1 To 3
            For j = 1 To Kas
                xx1 = NX(3) - 25 * (i * 2 - 1) / Scal
                yy1 = NY(3) + 25 * (2 * j - 1) / Scal
                Call en(xx1, yy1, 25 / Scal, col, OrgX, OrgY)
            Next

        Next

        ' Start and end angles for the arcs on the mirrored side.
        a = 240
        d = 120

        For j = 1 To Kas
            xx1 = NX(3) - 175 / Scal
            yy1 = NY(3) + 25 * (2 * j - 1) / Scal
            Call arc2(xx1, yy1, 25 / Scal, a, d, Gasou, Thickness, col, OrgX, OrgY)
        Next

        'dimentionV
        Call layer0("D-STR-DIM")


        ' Measured length times Scal, rounded to a whole number; Abs makes the order of ends
        ' irrelevant and Trim removes the leading space Str adds. Example: y4 = h22+10/Scal and y2
        ' = h22+60/Scal give "50".
        Rosen = ((Trim(Str(Abs(Round((y4 - y2) * Scal, 0))))))
        Xa = lft - 100 / Scal - oft / Scal
        ' Ya places the text centred on the span: midpoint minus half the string length times
        ' mojisize.
        Ya = (y4 + y2) / 2 - mojisize * Len((Rosen)) / 2

        ' Extension lines start at lft-oft/Scal and the dimension line sits at lft-100/Scal; later
        ' spans use 200 and 300 so the rows do not overlap.
        Call SnpoV(lft - oft / Scal, y4, lft - oft / Scal, y2, lft - 100 / Scal, y4, Xa, Ya, mojisize, Rosen, "KANJI", Gasou, Thickness, col, OrgX, OrgY)

        Rosen = ((Trim(Str(Abs(Round((y2 - y11) * Scal, 0))))))
        Xa = lft - 100 / Scal - oft / Scal
        Ya = (y2 + y11) / 2 - mojisize * Len((Rosen)) / 2

        Call SnpoV(lft - oft / Scal, y2, lft - oft / Scal, y11, lft - 100 / Scal, y2, Xa, Ya, mojisize, Rosen, "KANJI", Gasou, Thickness, col, OrgX, OrgY)


        ' y12 is read from shared state; PL11 does not assign it.
        Rosen = ((Trim(Str(Abs(Round((y12 - y9) * Scal, 0))))))
        Xa = lft - 200 / Scal - oft / Scal
        Ya = (y12 + y9) / 2 - mojisize * Len((Rosen)) / 2

        Call SnpoV(lft - oft / Scal, y12, lft - oft / Scal, y9, lft - 200 / Scal, y12, Xa, Ya, mojisize, Rosen, "KANJI", Gasou, Thickness, col, OrgX, OrgY)

        Rosen = ((Trim(Str(Abs(Round((y1 - y5) * Scal, 0))))))
        Xa = lft - 200 / Scal - oft / Scal
        Ya = (y1 + y5) / 2 - mojisize * Len((Rosen)) / 2

        Call SnpoV(lft - oft / Scal, y1, lft - oft / Scal, y5, lft - 200 / Scal, y1, Xa, Ya, mojisize, Rosen, "KANJI", Gasou, Thickness, col, OrgX, OrgY)

        Rosen = ((Trim(Str(Abs(Round((y5 - y4) * Scal, 0))))))
        Xa = lft - 200 / Scal - oft / Scal
        Ya = (y5 + y4) / 2 - mojisize * Len((Rosen)) / 2
        Call SnpoV(lft - oft / Scal, y5, lft - oft / Scal, y4, lft - 200 / Scal, y5, Xa, Ya, mojisize, Rosen, "KANJI", Gasou, Thickness, col, OrgX, OrgY)

        Rosen = ((Trim(Str(Abs(Round((y4 - y11) * Scal, 0))))))
        Xa = lft - 200 / Scal - oft / Scal
        Ya = (y4 + y11) / 2 - mojisize * Len((Rosen)) / 2
        Call SnpoV(lft - oft / Scal, y4, lft - oft / Scal, y11, lft - 200 / Scal, y4, Xa, Ya, mojisize, Rosen, "KANJI", Gasou, Thickness, col, OrgX, OrgY)

        Rosen = ((Trim(Str(Abs(Round((y12 - y11) * Scal, 0))))))
        Xa = lft - 300 / Scal - oft / Scal
        Ya = (y12 + y11) / 2 - mojisize * Len((Rosen)) / 2
        Call SnpoV(lft - oft / Scal, y12, lft - oft / Scal, y11, lft - 300 / Scal, y12, Xa, Ya, mojisize, Rosen, "KANJI", Gasou, Thickness, col, OrgX, OrgY)


        'dimentionH
        Rosen = ((Trim(Str((Abs(x2 - x3) * Scal)))))

        ' Horizontal dimension texts are not rounded, so a non-integer product prints with
        ' decimals.
        Ya = up + 100 / Scal + oft / Scal
        Xa = (x2 + x3) / 2 - mojisize * Len((Rosen)) / 2
        Call SnpoH(x2, up + oft / Scal, x3, up + oft / Scal, x2, up + 100 / Scal, Xa, Ya, mojisize, Rosen, "KANJI", Gasou, Thickness, col, OrgX, OrgY)

        Rosen = ((Trim(Str((Abs(x3 - x12) * Scal)))))

        Ya = up + 100 / Scal + oft / Scal
        Xa = (x12 + x3) / 2 - mojisize * Len((Rosen)) / 2
        Call SnpoH(x3, up + oft / Scal, x12, up + oft / Scal, x3, up + 100 / Scal, Xa, Ya, mojisize, Rosen, "KANJI", Gasou, Thickness, col, OrgX, OrgY)


        Rosen = ((Trim(Str((Abs(x12 - x6) * Scal)))))

        Ya = up + 100 / Scal + oft / Scal
        Xa = (x6 + x12) / 2 - mojisize * Len((Rosen)) / 2
        Call SnpoH(x12, up + oft / Scal, x6, up + oft / Scal, x12, up + 100 / Scal, Xa, Ya, mojisize, Rosen, "KANJI", Gasou, Thickness, col, OrgX, OrgY)


        ' A fixed label is printed here in place of a measured length.
        Rosen = "B=500"

        Ya = up + 100 / Scal + oft / Scal
        Xa = (x6 + x7) / 2 - mojisize * Len((Rosen)) / 2
        Call SnpoH(x6, up + oft / Scal, x7, up + oft / Scal, x6, up + 100 / Scal, Xa, Ya, mojisize, Rosen, "KANJI", Gasou, Thickness, col, OrgX, OrgY)


        Rosen = ((Trim(Str((Abs(x2 - x7) * Scal)))))

        ' Overall top span goes on a second row at 200/Scal above up.
        Ya = up + 200 / Scal + oft / Scal
        Xa = (x2 + x8) / 2 - mojisize * Len((Rosen)) / 2
        Call SnpoH(x2, up + oft / Scal, x7, up + oft / Scal, x2, up + 200 / Scal, Xa, Ya, mojisize, Rosen, "KANJI", Gasou, Thickness, col, OrgX, OrgY)

        Rosen = ((Trim(Str(Abs(Round((y8 - y7) * Scal, 0))))))
        ' The only right-hand vertical dimension, placed outside the base rectangle at rgt.
        Xa = rgt + 100 / Scal - oft / Scal
        Ya = (y8 + y7) / 2 - mojisize * Len((Rosen)) / 2
        Call SnpoV(rgt + oft / Scal, y8, rgt + oft / Scal, y7, rgt + 100 / Scal, y8, Xa, Ya, mojisize, Rosen, "KANJI", Gasou, Thickness, col, OrgX, OrgY)

        'dimentionH
        Rosen = ((Trim(Str((Abs(x9 - x1) * Scal)))))

        ' Bottom dimension rows hang below down at 100/Scal and 200/Scal for the overall width.
        Ya = down - 100 / Scal + oft / Scal
        Xa = (x9 + x1) / 2 - mojisize * Len((Rosen)) / 2

        Call SnpoH(x9, down - oft / Scal, x1, down - oft / Scal, _
 x9, down - 100 / Scal, Xa, Ya, mojisize, Rosen, "KANJI", Gasou, Thickness, col, OrgX, OrgY)

        Rosen = ((Trim(Str((Abs(x1 - x8) * Scal)))))

        Ya = down - 100 / Scal + oft / Scal
        Xa = (x1 + x8) / 2 - mojisize * Len((Rosen)) / 2

        Call SnpoH(x1, down - oft / Scal, x8, down - oft / Scal, _
 x1, down - 100 / Scal, Xa, Ya, mojisize, Rosen, "KANJI", Gasou, Thickness, col, OrgX, OrgY)

        Rosen = ((Trim(Str((Abs(x8 - x10) * Scal)))))

        Ya = down - 100 / Scal + oft / Scal
        Xa = (x8 + x10) / 2 - mojisize * Len((Rosen)) / 2

        Call SnpoH(x8, down - oft / Scal, x10, down - oft / Scal, _
 x8, down - 100 / Scal, Xa, Ya, mojisize, Rosen, "KANJI", Gasou, Thickness, col, OrgX, OrgY)

        Rosen = ((Trim(Str((Abs(x9 - x10) * Scal)))))

        Ya = down - 200 / Scal + oft / Scal
        Xa = (x9 + x10) / 2 - mojisize * Len((Rosen)) / 2

        Call SnpoH(x9, down - oft / Scal, x10, down - oft / Scal, _
 x9, down - 200 / Scal, Xa, Ya, mojisize, Rosen, "KANJI", Gasou, Thickness, col, OrgX, OrgY)

        'lead
        Call layer0("D-STR-HTXT")
        ' Leader starts midway between x3 and x6 and rises at 45 degrees; each axis moves
        ' 400/Scal/Sqrt(2), e.g. Scal=1 gives about (-282.8, 282.8), then runs 700/Scal left.
        xx1 = (x3 + x6) / 2
        yy1 = (y3 + y11) / 2

        xx2 = xx1 - 400 / Scal / Sqrt(2)
        yy2 = yy1 + 400 / Scal / Sqrt(2)


        xx3 = xx2 - 700 / Scal
        yy3 = yy2

        Call Dlead1(xx1, yy1, xx2, yy2, (xx3), (yy3), Gasou, Thickness, col, OrgX, OrgY)

        Heights = 60 / Scal

        kaku = 0

        Rosen = namae

        Call Titles2(xx3, (yy2 + yy3) / 2, xx3 + 10, (yy2 + yy3) / 2, Heights, kaku, ((Rosen)), "KANJI", OrgX, OrgY)

        kaku = 0

        Rosen = Names

        ' The second text line is drawn 4 units below the first under the same leader end.
        Call Titles2(xx3, (yy2 + yy3) / 2 - 4, xx3 + 10, (yy2 + yy3) / 2 - 4, Heights, kaku, ((Rosen)), "KANJI", OrgX, OrgY)
        'lead
        xx1 = (x5 + x6) / 2
        ' This leader goes down-left at 45 degrees for 450/Scal before its horizontal tail.
        yy1 = (y4 + y5) / 2

        xx2 = xx1 - 450 / Scal / Sqrt(2)
        yy2 = yy1 - 450 / Scal / Sqrt(2)


        xx3 = xx2 - 700 / Scal
        yy3 = yy2

        Call Dlead1(xx1, yy1, xx2, yy2, (xx3), (yy3), Gasou, Thickness, col, OrgX, OrgY)

        Heights = 60 / Scal

        kaku = 0

        Rosen = "敷モルタル"

        Call Titles2(xx3, (yy2 + yy3) / 2, xx3 + 10, (yy2 + yy3) / 2, Heights, kaku, ((Rosen)), "KANJI", OrgX, OrgY)

        kaku = 0

        Rosen = "t=100"

        Call Titles2(xx3, (yy2 + yy3) / 2 - 4, xx3 + 10, (yy2 + yy3) / 2 - 4, Heights, kaku, ((Rosen)), "KANJI", OrgX, OrgY)


        'lead
        xx1 = 7 * (x9 + x10) / 8
        ' xx1 is 7/8 of the sum x9+x10, not of their midpoint.
        yy1 = (y8 + y10) / 2

        xx2 = xx1 + 400 / Scal / Sqrt(2)
        yy2 = yy1 - 400 / Scal / Sqrt(2)


        xx3 = xx2 + 800 / Scal
        yy3 = yy2

        Call Dlead1(xx1, yy1, xx2, yy2, (xx3), (yy3), Gasou, Thickness, col, OrgX, OrgY)

        Heights = 60 / Scal

        kaku = 0

        Rosen = "再生クラッシャーラン"

        ' Text is fitted between the leader knee xx2 and the tail end xx3.
        Call Titles2(xx2, (yy2 + yy3) / 2, xx3, (yy2 + yy3) / 2, Heights, kaku, ((Rosen)), "KANJI", OrgX, OrgY)

        'HEAD NOW

        Call org(x, y)
        ' The head section is drawn with kakou11 given x, y directly, and arc2 given OrgX/OrgY,
        ' which org(x, y) just set to the same values.
        Call layer0("D-STR")

        If Syur3 = 1 Or Syur3 = 2 Or Syur3 = 3 Then '瓦
            NX(1) = 0
            NY(1) = 0

            ' b2, a2, h2 and r2 are divided by Scal here, unlike the b22/h22 family used as-is
            ' above.
            NX(2) = -b2 / Scal
            NY(2) = NY(1)
            x11 = NX(2)

            NX(3) = NX(2) + (b2 - a2) / 2 / Scal
            NY(3) = NY(2) + (h2 - r2) / Scal

            x10 = NX(3)
            Call kakou11(NX, NY, 3, Gasou, Thickness, col, x, y)

            NX(1) = NX(3) + r2 / Scal
            NY(1) = h2 / Scal

            x3 = NX(1)
            ' Arc centres lie r2/Scal below the top line so the quarter arcs meet it tangentially.
            y3 = NY(1) - r2 / Scal
            Me.Top = CInt(y3)

            NX(2) = -(b2 - a2) / 2 / Scal - r2 / Scal
            NY(2) = NY(1)

            x4 = NX(2)
            y4 = NY(2) - r2 / Scal

            y19 = NY(2)

            up = NY(2)

            Call kakou11(NX, NY, 2, Gasou, Thickness, col, x, y)

            NX(1) = -(b2 - a2) / 2 / Scal
            NY(1) = h2 / Scal - r2 / Scal
            x12 = NX(1)

            NX(2) = 0
            NY(2) = 0
            x13 = NX(2)

            Call kakou11(NX, NY, 2, Gasou, Thickness, col, x, y)

            a = 90
            d = 180
            ' The two quarter arcs join the straight pieces at the top corners.
            Call arc2(x3, y3, r2 / Scal, a, d, Gasou, Thickness, col, OrgX, OrgY)
            a = 0
            d = 90
            Call arc2(x4, y4, r2 / Scal, a, d, Gasou, Thickness, col, OrgX, OrgY)

        Else '鋼板

            ' Outline runs left b2, up h2, then right a2-r2 so the corner arc of radius r2/Scal
            ' closes the gap.
            NX(1) = 0
            NY(1) = 0
            x12 = NX(1)

            NX(2) = -b2 / Scal
            NY(2) = NY(1)

            NX(3) = NX(2)
            NY(3) = NY(2) + h2 / Scal

            x10 = NX(3)
            up = NY(3)

            NX(4) = NX(3) + a2 / Scal - r2 / Scal
            NY(4) = NY(3)

            y19 = NY(4)

            Call kakou11(NX, NY, 4, Gasou, Thickness, col, x, y)

            NX(1) = NX(4) + r2 / Scal
            NY(1) = NY(4) - r2 / Scal

            NX(2) = 0
            NY(2) = 0

            Call kakou11(NX, NY, 2, Gasou, Thickness, col, x, y)

            NX(1) = NX(4)
            NY(1) = NY(4) - r2 / Scal

            x11 = NX(1)
            a = 0
            d = 90
            Call arc2(NX(1), NY(1), r2 / Scal, a, d, Gasou, Thickness, col, OrgX, OrgY)

        End If

    End Sub

    ''' <summary>
    ''' Arrowhead at (x1, Y1): the back point is dx along the line from x1 toward smaller x, or
    ''' smaller y for a vertical line, and two strokes go from the tip to points dy either side of
    ''' it.
    ''' </summary>
    Sub arrow(ByVal x1 As Double, ByVal Y1 As Double, ByVal x2 As Double, ByVal y2 As Double, ByVal dx As Double, ByVal dy As Double, ByVal orgx1 As Double, ByVal orgy1 As Double)
        Dim x30, y30, x31, y31 As Double
        Dim x20, y20 As Double
        Dim Nx1(10) As Double
        Dim ny1(10) As Double


        Call hori(x1, Y1, x2, y2, -dx, x30, y30)
        Call virti(x30, y30, x2, y2, dy, x31, y31)
        Call virti(x30, y30, x2, y2, -dy, x20, y20)

        Nx1(1) = x1
        ny1(1) = Y1
        Nx1(2) = x31
        ny1(2) = y31

        Call org(orgx1, orgy1)

        ' Point 1 stays the tip for both strokes; only point 2 changes between calls.
        Call kakou11(Nx1, ny1, 2, Gasou, Thickness, col, OrgX, OrgY)

        Call org(orgx1, orgy1)

        Nx1(2) = x20
        ny1(2) = y20

        Call kakou11(Nx1, ny1, 2, Gasou, Thickness, col, OrgX, OrgY)

    End Sub

    ''' <summary>
    ''' Builds a donut command text for At points starting at (dx, dy), each step moving hx*pit and
    ''' hy*pit; rss must allow indices 1 and 2.
    ''' </summary>
    Private Sub dot(ByVal dx As Double, ByVal dy As Double, ByVal dd As Integer, ByVal pit As Double, ByVal At As Integer, ByVal hx As Integer, ByVal hy As Integer, ByVal orgx1 As Double, ByVal orgy1 As Double)
        Dim i As Integer
        Dim j As Integer
        Dim Nx1(10) As Double
        Dim ny1(10) As Double


        Nx1(1) = dx
        ny1(1) = dy

        For i = 1 To At

            Call org(orgx1, orgy1)
            ' CMD is reassigned on each pass, so it holds only the current point's command.
            CMD = "donut "

            rss(1) = "0 " + Format(dd) + " " '直径 0=drawing donut
            rss(2) = "@" + Format(Nx1(1)) + "," + Format(ny1(1)) + " "


            For j = 1 To 2
                CMD = CMD & rss(j)
            Next
            Nx1(1) = Nx1(1) + hx * pit
            ny1(1) = ny1(1) + hy * pit

        Next

    End Sub

    ''' <summary>
    ''' Writes concentric circles, radius R*0.5 for R from 0 to Gaik in 0.1 steps, e.g. Gaik=1 gives
    ''' radii 0 to 0.5; Gaik=0 gives one zero-radius circle.
    ''' </summary>
    Public Sub dots(ByVal x1 As Double, ByVal y1 As Double, ByVal Gaik As Integer, ByVal Orgx As Double, ByVal Orgy As Double)
        Dim R As Double
        Dim r1 As Double

        For R = 0 To Gaik Step 0.1
            r1 = R * 0.5
            Call ENDXF(x1, y1, r1, Thickness, Orgx, Orgy)
        Next
    End Sub
    ''' <summary>
    ''' Emits DXF group-code/value pairs: 8 layer, 62 colour number, 39 thickness, 48 linetype
    ''' scale, 6 linetype, 10/20/30 centre, 40 radius. It starts with the value CIRCLE and ends with
    ''' a 0 code, so a 0 must precede the first call and each trailing 0 introduces the next entity.
    ''' </summary>
    Public Sub ENDXF(ByVal Xm As Double, ByVal Ym As Double, ByVal Rad As Double, ByVal Thickness As Double, ByVal Orgx As Double, ByVal Orgy As Double)

        PrintLine(fileno, "CIRCLE")
        PrintLine(fileno, 8)
        PrintLine(fileno, Gasou)
        PrintLine(fileno, 62)
        PrintLine(fileno, col)
        PrintLine(fileno, 39)
        PrintLine(fileno, Thickness)

        PrintLine(fileno, 48)
        PrintLine(fileno, 10.0#)

        PrintLine(fileno, 6)
        PrintLine(fileno, "CONTINUOUS")

        'センター座標
        PrintLine(fileno, 10)
        PrintLine(fileno, Xm + Orgx)
        PrintLine(fileno, 20)
        PrintLine(fileno, Ym + Orgy)
        PrintLine(fileno, 30)
        PrintLine(fileno, 0)
        '  半径
        PrintLine(fileno, 40)
        PrintLine(fileno, Rad)

        PrintLine(fileno, 0)

    End Sub
    ''' <summary>
    ''' Returns a length as a multiple of dd chosen by typ, e.g. typ=2, dd=16 gives 240; typ 4 with
    ''' dd=13 is fixed at 159, and any other typ returns 0.
    ''' </summary>
    Public Function fook(ByVal dd As Integer, ByVal typ As Integer) As Double

        If typ = 1 Then
            fook = 35 * dd
        ElseIf typ = 2 Then
            fook = 15 * dd
        ElseIf typ = 3 Then
            fook = 13 * dd
        ElseIf typ = 4 Then
            fook = 11 * dd
            If dd = 13 Then
                fook = 159
            End If
        End If
    End Function

    ''' <summary>
    ''' Point at distance |leng| from (x1, Y1) along the line through (x2, y2); positive leng takes
    ''' the larger-x side (larger y if vertical). Example (0,0)-(3,4), leng=5: m=4/3, the root is
    ''' 5/3, giving (3,4).
    ''' </summary>
    Private Sub hori(ByVal x1 As Double, ByVal Y1 As Double, ByVal x2 As Double, ByVal y2 As Double, ByVal leng As Double, ByRef x3 As Double, ByRef y3 As Double)
        Dim m As Double
        Dim k As Double
        Dim A1 As Double
        Dim B1 As Double
        Dim A2 As Double
        Dim B2 As Double

        If x2 = x1 Then
            A1 = x1
            B1 = Y1 + Abs(leng)
            A2 = x1
            B2 = Y1 - Abs(leng)

        Else

            m = (y2 - Y1) / (x2 - x1)
            k = (x2 * Y1 - x1 * y2) / (x2 - x1)
            A1 = x1 + Abs(leng) / Sqrt(1 + m ^ 2)
            B1 = A1 * m + k
            A2 = x1 - Abs(leng) / Sqrt(1 + m ^ 2)
            B2 = A2 * m + k
        End If

        If leng > 0 Then
            x3 = A1 : y3 = B1
        Else
            x3 = A2 : y3 = B2
        End If
    End Sub
    ''' <summary>
    ''' Rotates points 1..N clockwise by alp radians, e.g. alp=Pi/2 maps (1,0) to (0,-1); arrays are
    ''' references, so nx and ny are filled for the caller.
    ''' </summary>
    Private Sub kaiten(ByVal MX() As Double, ByVal MY() As Double, ByVal nx() As Double, ByVal ny() As Double, ByVal alp As Double, ByVal N As Integer)
        Dim i As Integer

        For i = 1 To N
            nx(i) = MX(i) * Cos(alp) + MY(i) * Sin(alp)
            ny(i) = -MX(i) * Sin(alp) + MY(i) * Cos(alp)
        Next
    End Sub
    ''' <summary>
    ''' Every drawing call that later passes OrgX/OrgY uses this origin until org is called again.
    ''' </summary>
    Private Sub org(ByVal X As Double, ByVal Y As Double)
        OrgX = X
        OrgY = Y
    End Sub
    ''' <summary>
    ''' Intersection of y=a1*x+b1 and y=a2*x+b2, e.g. a1=1, b1=0, a2=-1, b2=2 gives (1,1); equal
    ''' slopes divide by zero.
    ''' </summary>
    Public Sub tyokutyoku(ByVal a1 As Double, ByVal b1 As Double, ByVal a2 As Double, ByVal b2 As Double, ByRef X As Double, ByRef Y As Double)
        X = -(b1 - b2) / (a1 - a2)
        Y = a1 * X + b1
    End Sub
    ''' <summary>
    ''' Point offset |leng| perpendicular to the line at (x1, Y1); positive leng takes the larger-y
    ''' side (smaller x if vertical). Example (0,0)-(3,4), leng=5 gives (-4,3).
    ''' </summary>
    Private Sub virti(ByVal x1 As Double, ByVal Y1 As Double, ByVal x2 As Double, ByVal y2 As Double, ByVal leng As Double, ByRef x3 As Double, ByRef y3 As Double)
        Dim m As Double
        Dim k As Double
        Dim A1 As Double
        Dim B1 As Double
        Dim A2 As Double
        Dim B2 As Double

        If x2 = x1 Then

            A1 = x1 + Abs(leng)
            B1 = Y1
            A2 = x1 - Abs(leng)
            B2 = Y1
        Else
            m = (y2 - Y1) / (x2 - x1)
            k = (x2 * Y1 - x1 * y2) / (x2 - x1)
            A1 = x1 + Abs(leng) * m / Sqrt(1 + m ^ 2)
            B1 = -Abs(leng) / Sqrt(1 + m ^ 2) + Y1
            A2 = x1 - Abs(leng) * m / Sqrt(1 + m ^ 2)
            B2 = Abs(leng) / Sqrt(1 + m ^ 2) + Y1

        End If

        If leng > 0 Then
            x3 = A2 : y3 = B2
        Else
            x3 = A1 : y3 = B1
        End If

    End Sub


    ''' <summary>
    ''' x2 and y2 act as width and height added to the corner, and point 5 repeats point 1 to close
    ''' the outline.
    ''' </summary>
    Private Sub BOX(ByVal x1 As Double, ByVal Y1 As Double, ByVal x2 As Double, ByVal y2 As Double, ByVal Kind As Integer, ByVal Thickness As Double, ByVal Color As Integer)
        Dim Nx(50) As Double
        Dim ny(50) As Double

        Nx(1) = x1
        ny(1) = Y1

        Nx(2) = Nx(1) + x2
        ny(2) = ny(1)

        Nx(3) = Nx(2)
        ny(3) = ny(2) + y2

        Nx(4) = Nx(3) - x2
        ny(4) = ny(3)
        Nx(5) = x1
        ny(5) = Y1

    End Sub
End Class
