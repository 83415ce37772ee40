' Pu21 draws a channel cross-section with dimensions and labels. It builds the left wall outline
' as ten (Kyori, kas4) points, draws it with kakou11 and adds the inner floor line and a fillet
' arc, then builds the right wall the same way with x negated. Below the walls it draws the
' bedding mortar and the crusher-run base, the dimension chains, a circle pattern in the base and
' two leader labels. Corner points are copied into the shared fields x1–x22 and y1–y22 as each
' outline is built, because the Kyori/kas4 arrays are overwritten later, so each outline must be
' built before the dimensions that read its corners. Geometry is in drawing units: dimension text
' is the distance times Scal, and fixed paper offsets such as 100, 30 or 5 are divided by Scal.
Imports System.Math

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Public Sub Pu21()
        '切土（路体 ポケットなし  縦断分止め無し）
        Dim pt_y, pt_x, c, f, d, a, aa As Double
        Dim Kyori(30) As Double
        Dim kas4(30) As Double
        Dim en_c(10, 10) As Double
        Dim txt As String
        Dim m, n As Double

        org(105, 150)  'ｸﾘｱ画面再描画
        ' Text size in drawing units; label centring below also treats each character as mojisize
        ' long.
        mojisize = Mojis / Scal
        oft = 20  '法面寸法オフセット量
        layer0("D-STR")
        Dim hd As Double
        ' hd is both the inner fillet radius and the height above the inner floor where the
        ' straight inner wall ends.
        hd = 30 / Scal
        b2 = b3 + 5 / Scal + b4
        b8 = Bg
        Hg = 100 / Scal
        f = 30 / Scal
        ' h3 is chosen so the top of the inner wall lands at H + h1: kas4(9) = h3 - c + c + h4 -
        ' h2 = h3 + h4 - h2, which equals H + h1.
        h3 = H + h2 + h1 - h4
        h5 = h4 + h3 + f + Hg

        ' Point 1 is the channel base on the centreline; Kyori holds x and kas4 holds y, with y
        ' increasing upward.
        Kyori(1) = 0
        kas4(1) = 0

        Kyori(2) = -b7 / 2
        kas4(2) = 0
        x1 = Kyori(2)
        y1 = kas4(2)
        ' Steps out by h6 and up by h6, giving a 45-degree edge at the base corner.
        Kyori(3) = -b7 / 2 - h6
        kas4(3) = h6
        x2 = Kyori(3)
        y2 = kas4(3)

        ' c is the size of the 45-degree chamfer on the outer wall, e.g. b1 = 1000, b6 = 150, b5 =
        ' 600 gives c = (1000 - 900) / 2 = 50.
        c = (b1 - (b6 * 2 + b5)) / 2
        Kyori(4) = Kyori(3)
        kas4(4) = h3 - c
        x3 = Kyori(4)
        y3 = kas4(4)
        Kyori(5) = Kyori(4) - c
        kas4(5) = kas4(4) + c
        x4 = Kyori(5)
        y4 = kas4(5)
        Kyori(6) = Kyori(5)
        kas4(6) = kas4(5) + h4
        x5 = Kyori(6)
        y5 = kas4(6)
        Kyori(7) = Kyori(6) + b3
        kas4(7) = kas4(6)
        x6 = Kyori(7)
        y6 = kas4(7)
        ' A 5/Scal ledge, then a drop of h2 to the top of the inner wall.
        Kyori(8) = Kyori(7) + 5 / Scal
        kas4(8) = kas4(7) - h2
        x7 = Kyori(8)
        y7 = kas4(8)
        Kyori(9) = Kyori(8) + b4
        kas4(9) = kas4(8)
        x8 = Kyori(9)
        y8 = kas4(9)
        ' The inner wall widens from b5 at the floor to b at height H, so at hd above the floor
        ' its half-width grows by (b - b5) / 2 * hd / H. For example, with b5 = 600, b = 1000, H =
        ' 700 and hd = 30, x = -300 - 8.57 = -308.57.
        Kyori(10) = -b5 / 2 - (b - b5) / H / 2 * hd
        kas4(10) = kas4(9) - H + hd
        x21 = Kyori(10)
        y21 = kas4(10)
        ' The count limits kakou11 to entries 1–10 of the arrays.
        kakou11(Kyori, kas4, 10, Gasou, Thickness, col, OrgX, OrgY)

        ' m (outer left edge) and n (top) anchor the left vertical and top horizontal dimension
        ' rows.
        m = Kyori(6)
        n = kas4(6)

        layer0("D-STR-DIM")
        ' Str puts a leading space before positive numbers; Trim removes it before the text length
        ' is used for centring.
        txt = Trim(Str(Abs(kas4(3) - kas4(2)) * Scal))
        pt_x = m - 100 / Scal - oft / Scal
        ' Centres the vertical text on the measured span by going down half its length.
        pt_y = (kas4(3) + kas4(2)) / 2 - mojisize * Len(txt) / 2
        ' The measured points are moved oft/Scal outward from the wall, and m - 100/Scal is the x
        ' shared by this whole column of left dimensions.
        SnpoV(Kyori(2) - oft / Scal, kas4(2), _
              Kyori(3) - oft / Scal, kas4(3), _
              m - 100 / Scal, _
            kas4(2), pt_x, pt_y, mojisize, txt, "KANJI", _
            Gasou, Thickness, col, OrgX, OrgY)

        txt = Trim(Str(Abs(kas4(4) - kas4(3)) * Scal))
        pt_x = m - 100 / Scal - oft / Scal
        pt_y = (kas4(4) + kas4(3)) / 2 - mojisize * Len(txt) / 2
        SnpoV(Kyori(3) - oft / Scal, kas4(3), _
              Kyori(4) - oft / Scal, kas4(4), _
              m - 100 / Scal, _
            kas4(3), pt_x, pt_y, mojisize, txt, "KANJI", _
            Gasou, Thickness, col, OrgX, OrgY)

        txt = Trim(Str(Abs(kas4(5) - kas4(4)) * Scal))
        pt_x = m - 100 / Scal - oft / Scal
        pt_y = (kas4(5) + kas4(4)) / 2 - mojisize * Len(txt) / 2
        SnpoV(Kyori(4) - oft / Scal, kas4(4), _
              Kyori(5) - oft / Scal, kas4(5), _
              m - 100 / Scal, _
            kas4(4), pt_x, pt_y, mojisize, txt, "KANJI", _
            Gasou, Thickness, col, OrgX, OrgY)

        txt = Trim(Str(Abs(kas4(6) - kas4(5)) * Scal))
        pt_x = m - 100 / Scal - oft / Scal
        pt_y = (kas4(6) + kas4(5)) / 2 - mojisize * Len(txt) / 2
        ' Points 5 and 6 share an x, so Kyori(6) serves for both ends.
        SnpoV(Kyori(6) - oft / Scal, kas4(5), _
              Kyori(6) - oft / Scal, kas4(6), _
              m - 100 / Scal, _
            kas4(5), pt_x, pt_y, mojisize, txt, "KANJI", _
            Gasou, Thickness, col, OrgX, OrgY)


        ' Top row at n + 100/Scal, with spans b3 and b4; the 5/Scal ledge on this side gets no
        ' dimension here.
        txt = Trim(Str(Abs(Kyori(7) - Kyori(6)) * Scal))
        pt_y = n + 100 / Scal + oft / Scal
        pt_x = (Kyori(7) + Kyori(6)) / 2 - mojisize * Len(txt) / 2
        SnpoH(Kyori(6), kas4(6) + oft / Scal, _
              Kyori(7), kas4(7) + oft / Scal, _
              Kyori(6), _
            n + 100 / Scal, pt_x, pt_y, mojisize, txt, "KANJI", _
            Gasou, Thickness, col, OrgX, OrgY)

        txt = Trim(Str(Abs(Kyori(9) - Kyori(8)) * Scal))
        pt_y = n + 100 / Scal + oft / Scal
        pt_x = (Kyori(9) + Kyori(8)) / 2 - mojisize * Len(txt) / 2
        SnpoH(Kyori(8), kas4(8) + oft / Scal, _
              Kyori(9), kas4(9) + oft / Scal, _
              Kyori(8), _
            n + 100 / Scal, pt_x, pt_y, mojisize, txt, "KANJI", _
            Gasou, Thickness, col, OrgX, OrgY)

        '-----------------------------------------------------------------------------------

        layer0("D-STR")
        org(105, 150)
        ' Inner floor at height h1, running from near the fillet to the centreline.
        Kyori(1) = -b5 / 2 + hd
        kas4(1) = h1
        Kyori(2) = 0
        kas4(2) = kas4(1)
        kakou11(Kyori, kas4, 2, Gasou, Thickness, col, OrgX, OrgY)

        ' The arc centre is hd right of point 10 and hd above the floor. If angles are measured
        ' from +x, 180° falls on point 10 and 270° falls on the floor.
        Kyori(1) = Kyori(10) + hd
        kas4(1) = hd + h1
        a = 180
        aa = 270
        arc2(Kyori(1), kas4(1), hd, a, aa, Gasou, Thickness, col, OrgX, OrgY)

        '================================================================================================
        org(105, 150)  'ｸﾘｱ画面再描画
        Kyori(1) = 0
        kas4(1) = 0

        ' Right wall: same construction with x negated and Kyori(4)/kas4(4) unchanged. Its corners
        ' go into x9–x14 and x22, numbered from the outside in.
        Kyori(2) = b7 / 2
        kas4(2) = 0
        x14 = Kyori(2)
        y14 = kas4(2)
        Kyori(3) = b7 / 2 + h6
        kas4(3) = h6

        c = (b1 - (b6 * 2 + b5)) / 2
        Kyori(4) = Kyori(3)
        kas4(4) = h3 - c
        Kyori(5) = Kyori(4) + c
        kas4(5) = kas4(4) + c
        Kyori(6) = Kyori(5)
        kas4(6) = kas4(5) + h4
        x12 = Kyori(6)
        y12 = kas4(6)
        Kyori(7) = Kyori(6) - b3
        kas4(7) = kas4(6)
        x11 = Kyori(7)
        y11 = kas4(7)
        Kyori(8) = Kyori(7) - 5 / Scal
        kas4(8) = kas4(7) - h2
        x10 = Kyori(8)
        y10 = kas4(8)
        Kyori(9) = Kyori(8) - b4
        kas4(9) = kas4(8)
        x9 = Kyori(9)
        y9 = kas4(9)
        Kyori(10) = b5 / 2 + (b - b5) / H / 2 * hd
        kas4(10) = kas4(9) - H + hd
        x22 = Kyori(10)
        y22 = kas4(10)

        kakou11(Kyori, kas4, 10, Gasou, Thickness, col, OrgX, OrgY)

        ' d, the outer right edge, anchors the right dimension column as m does on the left.
        d = Kyori(6)
        layer0("D-STR-DIM")
        ' x8 and x9 are the tops of the two inner walls, so this spans the channel opening.
        txt = Trim(Str(Abs(x9 - x8) * Scal))

        pt_y = n + 100 / Scal + oft / Scal
        pt_x = (x9 + x8) / 2 - mojisize * Len(txt) / 2
        SnpoH(x8, y8 + oft / Scal, _
              x9, y9 + oft / Scal, _
              x8, _
           n + 100 / Scal, pt_x, pt_y, mojisize, txt, "KANJI", _
           Gasou, Thickness, col, OrgX, OrgY)

        ' The right-hand 5/Scal ledge, printed as 5.
        txt = Trim(Str(Abs(x10 - x9) * Scal))
        pt_y = n + 100 / Scal + oft / Scal
        pt_x = (x10 + x9) / 2 - mojisize * Len(txt) / 2
        SnpoH(x9, y9 + oft / Scal, _
              x10, y10 + oft / Scal, _
              x9, _
           n + 100 / Scal, pt_x, pt_y, mojisize, txt, "KANJI", _
           Gasou, Thickness, col, OrgX, OrgY)

        txt = Trim(Str(Abs(x12 - x11) * Scal))
        pt_y = n + 100 / Scal + oft / Scal
        pt_x = (x12 + x11) / 2 - mojisize * Len(txt) / 2
        SnpoH(x11, y11 + oft / Scal, _
              x12, y12 + oft / Scal, _
              x11, _
           n + 100 / Scal, pt_x, pt_y, mojisize, txt, "KANJI", _
           Gasou, Thickness, col, OrgX, OrgY)

        layer0("D-STR")

        '-----------------------------------------------------------------------------------
        org(105, 150)
        Kyori(1) = b5 / 2 - hd
        kas4(1) = h1
        x13 = Kyori(1)
        y13 = kas4(1)
        Kyori(2) = 0
        kas4(2) = kas4(1)
        kakou11(Kyori, kas4, 2, Gasou, Thickness, col, OrgX, OrgY)
        ' Mirrors the left fillet; the arc runs from 270° to 360°, from the floor up to point 10.
        Kyori(1) = Kyori(10) - hd
        kas4(1) = hd + h1
        a = 270
        aa = 360
        arc2(Kyori(1), kas4(1), hd, a, aa, Gasou, Thickness, col, OrgX, OrgY)
        layer0("D-STR-DIM")
        ' Right column from the bottom up: y13 - y14 is the floor thickness h1, y10 - y13 is the
        ' inner height H, and y12 - y10 is the step h2.
        txt = Trim(Str(Abs(y13 - y14) * Scal))
        pt_x = d + 100 / Scal - oft / Scal
        pt_y = (y14 + y13) / 2 - mojisize * Len(txt) / 2
        SnpoV(x14 + oft / Scal, y14, _
              x13 + oft / Scal, y13, _
              d + 100 / Scal, _
           y14, pt_x, pt_y, mojisize, txt, "KANJI", _
           Gasou, Thickness, col, OrgX, OrgY)

        txt = Trim(Str(Abs(y10 - y13) * Scal))
        pt_x = d + 100 / Scal - oft / Scal
        pt_y = (y13 + y10) / 2 - mojisize * Len(txt) / 2
        SnpoV(x13 + oft / Scal, y13, _
              x10 + oft / Scal, y10, _
              d + 100 / Scal, _
           y13, pt_x, pt_y, mojisize, txt, "KANJI", _
           Gasou, Thickness, col, OrgX, OrgY)

        txt = Trim(Str(Abs(y12 - y10) * Scal))
        pt_x = d + 100 / Scal - oft / Scal
        pt_y = (y12 + y10) / 2 - mojisize * Len(txt) / 2
        SnpoV(x10 + oft / Scal, y10, _
              x12 + oft / Scal, y12, _
              d + 100 / Scal, _
           y10, pt_x, pt_y, mojisize, txt, "KANJI", _
           Gasou, Thickness, col, OrgX, OrgY)

        layer0("D-STR")
        org(105, 150)
        '------掘削マーク

        ' Bedding mortar under the channel, b7 wide and Hmort deep. Its corners are kept for the
        ' dimensions below; the outline is drawn only when Hmort is not zero.
        Kyori(1) = -b7 / 2
        kas4(1) = 0
        Kyori(2) = Kyori(1) + b7

        kas4(2) = kas4(1)
        ' y31 is the top of the mortar (0); the label leader below uses it.
        y31 = kas4(2)
        Kyori(3) = Kyori(2)
        kas4(3) = kas4(2) - Hmort
        x16 = Kyori(3)
        y16 = kas4(3)
        Kyori(4) = Kyori(3) - b7
        kas4(4) = kas4(3)
        x15 = Kyori(4)
        y15 = kas4(4)
        Kyori(5) = Kyori(4)
        kas4(5) = kas4(4) + Hmort

        If Hmort <> 0 Then
            kakou11(Kyori, kas4, 5, Gasou, Thickness, col, OrgX, OrgY)
        End If
        org(105, 150)  'ｸﾘｱ画面再描画
        '------縦断分止め工
        Kyori(1) = -(b7 + 2 * Bg) / 2
        kas4(1) = 0 - Hmort
        x17 = Kyori(1)
        y17 = kas4(1)
        Kyori(2) = Kyori(1) + b7 + 2 * Bg
        kas4(2) = kas4(1)
        x18 = Kyori(2)
        y18 = kas4(2)
        Kyori(3) = Kyori(2)
        kas4(3) = kas4(2) - Hg
        x19 = Kyori(3)
        y19 = kas4(3)
        Kyori(4) = Kyori(3) - b7 - 2 * Bg
        kas4(4) = kas4(3)
        x20 = Kyori(4)
        y20 = kas4(4)
        Kyori(5) = Kyori(4)
        kas4(5) = kas4(4) + Hg

        kakou11(Kyori, kas4, 5, Gasou, Thickness, col, OrgX, OrgY)

        ' aa now holds the base bottom y; the rows of dimensions under the base hang below it.
        aa = kas4(3)

        layer0("D-STR-DIM")
        ' The row under the base reads Bg, b7 and Bg, from left to right.
        txt = Trim(Str(Abs(x15 - x20) * Scal))
        pt_y = aa - 100 / Scal + oft / Scal
        pt_x = (x15 + x20) / 2 - mojisize * Len(txt) / 2
        SnpoH(x20, y20 - oft / Scal, _
              x15, y15 - oft / Scal, _
              x20, _
           aa - 100 / Scal, pt_x, pt_y, mojisize, txt, "KANJI", _
           Gasou, Thickness, col, OrgX, OrgY)

        txt = Trim(Str(Abs(x16 - x15) * Scal))
        pt_y = aa - 100 / Scal + oft / Scal
        pt_x = (x16 + x15) / 2 - mojisize * Len(txt) / 2
        SnpoH(x15, y15 - oft / Scal, _
              x16, y16 - oft / Scal, _
              x15, _
           aa - 100 / Scal, pt_x, pt_y, mojisize, txt, "KANJI", _
           Gasou, Thickness, col, OrgX, OrgY)

        txt = Trim(Str(Abs(x16 - x19) * Scal))
        pt_y = aa - 100 / Scal + oft / Scal
        pt_x = (x16 + x19) / 2 - mojisize * Len(txt) / 2
        SnpoH(x16, y16 - oft / Scal, _
              x19, y19 - oft / Scal, _
              x16, _
           aa - 100 / Scal, pt_x, pt_y, mojisize, txt, "KANJI", _
           Gasou, Thickness, col, OrgX, OrgY)

        '------分止め工４号対応
        txt = Trim(Str(Abs(y20 - y17) * Scal))
        pt_x = m - 100 / Scal - oft / Scal
        pt_y = (y20 + y17) / 2 - mojisize * Len(txt) / 2
        SnpoV(x20 - oft / Scal, y20, _
              x17 - oft / Scal, y17, _
              m - 100 / Scal, _
           y20, pt_x, pt_y, mojisize, txt, "KANJI", _
           Gasou, Thickness, col, OrgX, OrgY)

        txt = Trim(Str(Abs(y1 - y17) * Scal))
        pt_x = m - 100 / Scal - oft / Scal
        pt_y = (y1 + y17) / 2 - mojisize * Len(txt) / 2
        SnpoV(x17 - oft / Scal, y17, _
              x1 - oft / Scal, y1, _
              m - 100 / Scal, _
           y17, pt_x, pt_y, mojisize, txt, "KANJI", _
           Gasou, Thickness, col, OrgX, OrgY)

        ' Rounded because the slope term rarely gives a whole number, e.g. 600 + 2 × 8.57 = 617.14
        ' prints as 617.
        txt = Trim(Str(System.Math.Round(Abs(x22 - x21) * Scal, 0)))
        pt_y = y21 + 200 / Scal + oft / Scal
        pt_x = (x21 + x22) / 2 - mojisize * Len(txt) / 2
        SnpoH(x21, y21 + oft / Scal, _
              x22, y22 + oft / Scal, _
              x21, _
           y21 + 200 / Scal + oft / Scal, pt_x, pt_y, mojisize, txt, "KANJI", _
           Gasou, Thickness, col, OrgX, OrgY)

        '-----------------------
        txt = Trim(Str(Abs(x5 - x12) * Scal))
        pt_y = n + 200 / Scal + oft / Scal
        pt_x = (x5 + x12) / 2 - mojisize * Len(txt) / 2
        SnpoH(x5, y5 + oft / Scal, _
              x12, y12 + oft / Scal, _
              x5, _
           n + 200 / Scal, pt_x, pt_y, mojisize, txt, "KANJI", _
           Gasou, Thickness, col, OrgX, OrgY)


        ' Full right height, from the channel base (y14 = 0) to the top.
        txt = Trim(Str(Abs(y14 - y12) * Scal))
        pt_x = d + 200 / Scal - oft / Scal
        pt_y = (y14 + y12) / 2 - mojisize * Len(txt) / 2
        SnpoV(x14 + oft / Scal, y14, _
              x12 + oft / Scal, y12, _
              d + 200 / Scal, _
           y14, pt_x, pt_y, mojisize, txt, "KANJI", _
           Gasou, Thickness, col, OrgX, OrgY)


        ' Full base width, b7 + 2 × Bg.
        txt = Trim(Str(Abs(x20 - x19) * Scal))
        pt_y = aa - 200 / Scal + oft / Scal
        pt_x = (x20 + x19) / 2 - mojisize * Len(txt) / 2
        SnpoH(x20, y20 - oft / Scal, _
              x19, y19 - oft / Scal, _
              x20, _
           aa - 200 / Scal, pt_x, pt_y, mojisize, txt, "KANJI", _
           Gasou, Thickness, col, OrgX, OrgY)

        ' Full left height from the top down to the bottom of the base, so it includes Hmort and
        ' Hg.
        txt = Trim(Str(Abs(y5 - y20) * Scal))
        pt_x = m - 200 / Scal - oft / Scal
        pt_y = (y5 + y20) / 2 - mojisize * Len(txt) / 2
        SnpoV(x5 - oft / Scal, y5, _
              x20 - oft / Scal, y20, _
              m - 200 / Scal, _
           y5, pt_x, pt_y, mojisize, txt, "KANJI", _
           Gasou, Thickness, col, OrgX, OrgY)

        layer0("D-STR")
        '****************コンクリートブロック張工*********************************************
        Kas = Hg * Scal / 50
        For i = 1 To 3
            For j = 1 To Kas

                ' Centres at 25, 75 and 125 (over Scal) in from the corner, so radius-25 circles
                ' fill a 150 × 100 block three across and Kas high.
                xx1 = Kyori(4) + (25 * (2 * i - 1)) / Scal
                yy1 = kas4(4) + (25 * (2 * j - 1)) / Scal
                en(xx1, yy1, 25 / Scal, col, OrgX, OrgY)
            Next
        Next
        ' A fourth column at 175 uses arcs from 60° to 300° in place of full circles.
        a = 60
        aa = 300

        For j = 1 To Kas
            xx1 = Kyori(4) + 175 / Scal
            yy1 = kas4(4) + (25 * (2 * j - 1)) / Scal

            arc2(xx1, yy1, 25 / Scal, a, aa, Gasou, Thickness, col, OrgX, OrgY)

        Next

        For i = 1 To 3
            For j = 1 To Kas

                ' Mirror of the left pattern, working inward from the bottom-right corner (x19,
                ' y19).
                xx1 = Kyori(3) - (25 * (2 * i - 1)) / Scal
                yy1 = kas4(3) + (25 * (2 * j - 1)) / Scal
                en(xx1, yy1, 25 / Scal, col, OrgX, OrgY)
            Next
        Next
        ' 240° to 120° is the 60°–300° arc turned around for the right side.
        a = 240
        aa = 120

        For j = 1 To Kas
            xx1 = Kyori(3) - 175 / Scal
            yy1 = kas4(3) + (25 * (2 * j - 1)) / Scal
            arc2(xx1, yy1, 25 / Scal, a, aa, Gasou, Thickness, col, OrgX, OrgY)
        Next

        '寸法記入
        layer0("D-STR-HTXT")

        ' Like the mortar outline, its leader and label are drawn only when Hmort is not zero.
        If Hmort <> 0 Then
            ' The leader starts three quarters of the way from the centreline to the mortar's
            ' right edge, at mid-depth. The 20 and 7 offsets are not divided by Scal, while the
            ' text height 50/Scal is.
            xx1 = x16 * 3 / 4
            yy1 = (y31 + y16) / 2
            xx2 = xx1 + 20
            yy2 = yy1 - 7
            xx3 = xx2 + 20
            yy3 = yy2
            Dlead1(xx1, yy1, xx2, yy2, xx3, yy3, Gasou, Thickness, col, OrgX, OrgY)
            Heights = 50 / Scal
            kaku = 0
            txt = "敷モルタル"
            Titles2(xx2, (yy2 + yy3) / 2, xx3, (yy2 + yy3) / 2, Heights, kaku, txt, "KANJI", OrgX, OrgY)
        End If

        ' Same leader and label layout for the crusher-run base, starting at mid-depth and
        ' dropping 20 units before the horizontal tail.
        xx1 = x18 * 3 / 4
        yy1 = (y18 + y19) / 2
        xx2 = xx1 + 20
        yy2 = yy1 - 20
        xx3 = xx2 + 20
        yy3 = yy2
        Dlead1(xx1, yy1, xx2, yy2, xx3, yy3, Gasou, Thickness, col, OrgX, OrgY)
        Heights = 50 / Scal
        kaku = 0
        txt = "再生クラッシャラン"
        Titles2(xx2, (yy2 + yy3) / 2, xx3, (yy2 + yy3) / 2, Heights, kaku, txt, "KANJI", OrgX, OrgY)
    End Sub
End Class
