' Draws a symmetric cross-section and its dimensions by computing point lists in drawing units
' (real lengths divided by Scal) about the origin set by org(105, 150), passing each list with its
' point count to kakou11 or arc2, and measuring spans with SnpoV and SnpoH. Each step saves corner
' points in class-level fields (x5, x6, x9, x1, x2, x31 and others), and later steps read them, so
' the order of steps must be kept. lft, rgt, up and down record the outer edges; every dimension
' is offset 100/Scal or 200/Scal beyond them. Dimension text is each distance times Scal, turned
' back into real length.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    'DACON
    '座標データー
    ''' <summary>
    ''' Draws the section in a fixed order: left mortar side, right side, gutter, base, overall
    ''' dimensions, then labels. Later steps read corner points that earlier steps saved.
    ''' </summary>
    Sub Pu11()
        Dim x(30) As Double
        Dim y(30) As Double
        Dim D(10, 10) As Double
        Call org(105, 150)
        ' Text size and offsets are divided by Scal so they keep a fixed size however the section
        ' is scaled.
        mojisize = Mojis / Scal
        oft = 20
        Call layer0("D-STR")
        '敷モルタル
        x(1) = 0
        y(1) = 0
        x(2) = x(1) - g1 / 2
        y(2) = 0
        x(3) = -(b1 / 2 + e1)
        ' The rise from point 2 to point 3 is (2·e1 + b1 − g1)/2; for example, e1 = 10, b1 = 100
        ' and g1 = 60 give 30.
        y(3) = y(2) + (2 * e1 + b1 - g1) / 2
        x(4) = -a1 / 2 - d1
        y(4) = f1 + c1
        x9 = x(4) : y9 = y(4)
        lft = x(4) : up = y(4)
        x11 = x(4)
        y11 = y(4)

        x(5) = x(4) + d1
        y(5) = y(4)
        ' S is the horizontal run of the sloped face over the height c1 − R1, with slope (a1 −
        ' b1)/(2·c1) per unit of height. For example, a1 = 300, b1 = 100, c1 = 200 and R1 = 50
        ' give 0.5 × 150 = 75.
        Dim S As Double = ((a1 - b1) / (2 * c1) * (c1 - R1))
        x(6) = x(5) + S
        y(6) = y(5) - (c1 - R1)
        x(7) = x(6) + b3
        y(7) = y(6)
        x6 = x(6) : y6 = y(6)
        Call kakou11(x, y, 7, Gasou, Thickness, col, OrgX, OrgY)
        Call layer0("D-STR-DIM")
        Dim sa As String
        ' Str adds a leading space to positive numbers, and Trim removes it before the length of
        ' the text is used to centre the label.
        sa = Trim(Str(Math.Abs(y(3) - y(2)) * Scal))
        Dim mof As Double
        mof = lft - 100 / Scal - (oft / Scal)
        Dim moy As Double
        ' Subtracting half of the text length times mojisize centres the label on the middle of
        ' the measured span.
        moy = (y(3) + y(2)) / 2 - mojisize * Len(sa) / 2
        Call SnpoV(x(2) - oft / Scal, y(2), x(3) - oft / Scal, y(3), lft - 100 / Scal, y(2), mof, moy, mojisize, sa, "KANJI", Gasou, Thickness, col, OrgX, OrgY)

        sa = Trim(Str(Math.Abs(y(4) - y(3)) * Scal))
        mof = lft - 100 / Scal - (oft / Scal)
        moy = (y(4) + y(3)) / 2 - mojisize * Len(sa) / 2
        Call SnpoV(x(3) - oft / Scal, y(3), x(4) - oft / Scal, y(4), lft - 100 / Scal, y(3), mof, moy, mojisize, sa, "KANJI", Gasou, Thickness, col, OrgX, OrgY)

        sa = Trim(Str(Math.Abs(x(5) - x(4)) * Scal))
        moy = up + 100 / Scal + (oft / Scal)
        mof = (x(5) + x(4)) / 2 - mojisize * Len(sa) / 2
        Call SnpoH(x(4), y(4) + oft / Scal, x(5), y(5) + oft / Scal, x(4), up + 100 / Scal, mof, moy, mojisize, sa, "KANJI", Gasou, Thickness, col, OrgX, OrgY)

        Call layer0("D-STR")
        x5 = x(5) : y5 = y(5)
        Call org(105, 150)
        ' This x is algebraically equal to the arc centre used below (−a1/2 + S + R1), so the
        ' horizontal line begins directly under the fillet centre.
        x(1) = -b1 / 2 + R1 - R1 * (a1 - b1) / 2 / c1
        y(1) = f1
        x(2) = 0
        y(2) = y(1)
        Call kakou11(x, y, 2, Gasou, Thickness, col, OrgX, OrgY)
        x(1) = -a1 / 2 + S + R1
        y(1) = f1 + R1
        Dim sta As Double = 180
        Dim ed As Double = 270
        ' The arc from 180 to 270 degrees has its left end at (x(6), y(6)), because x(6) = −a1/2 +
        ' S and y(6) = f1 + R1, and its bottom end at y = f1. It therefore joins point 6 to the
        ' line drawn just above.
        Call arc2(x(1), y(1), R1, sta, ed, Gasou, Thickness, col, OrgX, OrgY)


        '硬性舗装        
        Call org(105, 150)
        x(1) = 0
        y(1) = 0
        x(2) = x(1) + g1 / 2
        y(2) = 0
        x31 = x(2) : y31 = y(2)
        x(3) = b1 / 2 + e1
        y(3) = y(2) + (2 * e1 + b1 - g1) / 2
        x(4) = a1 / 2 + d1
        y(4) = f1 + c1
        x34 = x(4) : y34 = y(4)
        rgt = x(4)
        x12 = x(4)
        y12 = y(4)
        x13 = x(4)
        y13 = y(4)
        x(5) = x(4) - d1
        y(5) = y(4)
        ' S is recomputed from the same inputs, so the right half mirrors the left half about x =
        ' 0.
        S = ((a1 - b1) / (2 * c1) * (c1 - R1))
        x(6) = x(5) - S
        y(6) = y(5) - (c1 - R1)
        x(7) = x(6) - b3
        y(7) = y(6)
        Call kakou11(x, y, 7, Gasou, Thickness, col, OrgX, OrgY)

        Call layer0("D-STR-DIM")
        ' The span from the left x5 to the right x(5) equals a1, since both points lie d1 inside
        ' the outer corners.
        sa = Trim(Str(Math.Abs(x(5) - x5) * Scal))
        moy = up + 100 / Scal + (oft / Scal)
        mof = (x(5) + x5) / 2 - mojisize * Len(sa) / 2
        Call SnpoH(x5, y5 + oft / Scal, x(5), y(5) + oft / Scal, x5, up + 100 / Scal, mof, moy, mojisize, sa, "KANJI", Gasou, Thickness, col, OrgX, OrgY)

        sa = Trim(Str(Math.Abs(x(4) - x(5)) * Scal))
        moy = up + 100 / Scal + (oft / Scal)
        mof = (x(5) + x(4)) / 2 - mojisize * Len(sa) / 2
        Call SnpoH(x(5), y(5) + oft / Scal, x(4), y(4) + oft / Scal, x(5), up + 100 / Scal, mof, moy, mojisize, sa, "KANJI", Gasou, Thickness, col, OrgX, OrgY)

        ' The text is b1 times Scal, taken directly from the input and not from the gap between x6
        ' and x(6).
        sa = Trim(Str(b1 * Scal))
        moy = y(6) + 200 / Scal + (oft / Scal)
        mof = (x(6) + x6) / 2 - mojisize * Len(sa) / 2
        Call SnpoH(x6, y6 + oft / Scal, x(6), y(6) + oft / Scal, x6, y6 + 200 / Scal, mof, moy, mojisize, sa, "KANJI", Gasou, Thickness, col, OrgX, OrgY)


        Call layer0("D-STR")
        Call org(105, 150)
        x(1) = b1 / 2 - R1 + R1 * (a1 - b1) / 2 / c1
        y(1) = f1
        x(2) = 0
        y(2) = y(1)
        x3 = x(1) : y3 = y(1)
        Call kakou11(x, y, 2, Gasou, Thickness, col, OrgX, OrgY)
        Call layer0("D-STR-DIM")
        ' This span runs from y = 0 up to f1, and the next one runs from f1 to f1 + c1.
        sa = Trim(Str(Math.Abs(y3 - y31) * Scal))
        mof = rgt + 100 / Scal - (oft / Scal)
        moy = (y31 + y3) / 2 - mojisize * Len(sa) / 2
        Call SnpoV(x31 + oft / Scal, y31, x3 + oft / Scal, y3, rgt + 100 / Scal, y31, mof, moy, mojisize, sa, "KANJI", Gasou, Thickness, col, OrgX, OrgY)

        sa = Trim(Str(Math.Abs(y34 - y3) * Scal))
        mof = rgt + 100 / Scal - (oft / Scal)
        moy = (y3 + y34) / 2 - mojisize * Len(sa) / 2
        Call SnpoV(x3 + oft / Scal, y3, x34 + oft / Scal, y34, rgt + 100 / Scal, y3, mof, moy, mojisize, sa, "KANJI", Gasou, Thickness, col, OrgX, OrgY)

        Call layer0("D-STR")
        x(1) = a1 / 2 - S - R1
        y(1) = f1 + R1
        sta = 270
        ed = 360
        Call arc2(x(1), y(1), R1, sta, ed, Gasou, Thickness, col, OrgX, OrgY)


        '側溝
        Call org(105, 150)
        Call layer0("D-STR")
        ' The rectangle is g1 wide and Hmort deep and is centred on x = 0. Point 5 repeats point 1
        ' so the outline closes.
        x(1) = -g1 / 2
        y(1) = 0
        x(2) = x(1) + g1
        y(2) = y(1)
        x(3) = x(2)
        y(3) = y(2) - Hmort
        x14 = x(3) : y14 = y(3)
        x(4) = x(3) - g1
        y(4) = y(3)
        x(5) = x(4)
        y(5) = y(4) + Hmort
        Call kakou11(x, y, 5, Gasou, Thickness, col, OrgX, OrgY)
        ' x1 and x2 keep the gutter's left and right edges for the chained bottom dimensions of
        ' the next step.
        x1 = x(4) : x2 = x(2)
        Call layer0("D-STR-DIM")
        sa = Trim(Str(Math.Abs(y(4) - y(1)) * Scal))
        mof = lft - 100 / Scal - (oft / Scal)
        moy = (y(4) + y(1)) / 2 - mojisize * Len(sa) / 2
        Call SnpoV(x(4) - oft / Scal, y(4), x(1) - oft / Scal, y(1), lft - 100 / Scal, y(4), mof, moy, mojisize, sa, "KANJI", Gasou, Thickness, col, OrgX, OrgY)


        '溝
        Call layer0("D-STR")
        Call org(105, 150)
        ' The width b7 + 2·Bg·Scal is centred on x = 0. The top of this layer is at −Hmort,
        ' directly under the gutter.
        x(1) = -(b7 + 2 * Bg * Scal) / 2
        y(1) = -Hmort
        x(2) = x(1) + b7 + 2 * Bg * Scal
        y(2) = y(1)
        x(3) = x(2)
        y(3) = y(2) - Hg
        x(4) = x(3) - b7 - 2 * Bg * Scal
        y(4) = y(3)
        x15 = x(4)
        y15 = y(4)
        x16 = x(3)
        y16 = y(3)
        down = y(3)
        x10 = x(4)
        y10 = y(4)
        x(5) = x(4)
        y(5) = y(4) + Hg

        Call kakou11(x, y, 5, Gasou, Thickness, col, OrgX, OrgY)
        ' CInt rounds half to even, so a height of Hg·Scal = 125 gives 2.5, which rounds to 2
        ' rows.
        Kas = CInt(Hg * Scal / 50)
        For i = 1 To 3
            For j = 1 To Kas
                ''ウラ
                xx1 = x(4) + (25 * (i * 2 - 1)) / Scal
                yy1 = y(4) + (25 * (2 * j - 1)) / Scal
                Call En(xx1, yy1, 25 / Scal, col, OrgX, OrgY)
            Next j
        Next i
        sta = 60
        ed = 300
        For j = 1 To Kas
            ''ウラ
            xx1 = x(4) + 175 / Scal
            yy1 = y(4) + (25 * (2 * j - 1)) / Scal
            ' The partial circles form a fourth column at 175/Scal, which is one circle spacing
            ' beyond the third column.
            Call arc2(xx1, yy1, 25 / Scal, sta, ed, Gasou, Thickness, col, OrgX, OrgY)
        Next j
        For i = 1 To 3
            For j = 1 To Kas
                ''オモテ
                xx1 = x(3) - (25 * (i * 2 - 1)) / Scal
                yy1 = y(3) + (25 * (2 * j - 1)) / Scal
                Call En(xx1, yy1, 25 / Scal, col, OrgX, OrgY)
            Next j
        Next i
        sta = 240
        ' These angles mirror 60 and 300 about the vertical axis (180 − θ), with start and end
        ' swapped so the open side faces the other way.
        ed = 120
        For j = 1 To Kas
            ''オモテ
            xx1 = x(3) - 175 / Scal
            yy1 = y(3) + (25 * (2 * j - 1)) / Scal
            Call arc2(xx1, yy1, 25 / Scal, sta, ed, Gasou, Thickness, col, OrgX, OrgY)
        Next j

        Call layer0("D-STR-DIM")
        sa = Trim(Str(Math.Abs(y(4) - y(1)) * Scal))
        mof = lft - 100 / Scal - (oft / Scal)
        moy = (y(4) + y(1)) / 2 - mojisize * Len(sa) / 2
        Call SnpoV(x(4) - oft / Scal, y(4), x(1) - oft / Scal, y(1), lft - 100 / Scal, y(4), mof, moy, mojisize, sa, "KANJI", Gasou, Thickness, col, OrgX, OrgY)

        ' Three chained dimensions cover the left overhang, the gutter width and the right
        ' overhang. Their sum is the base width.
        sa = Trim(Str(Math.Abs(x(4) - x1) * Scal))
        moy = down - 100 / Scal + (oft / Scal)
        mof = (x(4) + x1) / 2 - mojisize * Len(sa) / 2
        Call SnpoH(x(4), y(4) - oft / Scal, x1, y(4) - oft / Scal, x(4), down - 100 / Scal, mof, moy, mojisize, sa, "KANJI", Gasou, Thickness, col, OrgX, OrgY)

        sa = Trim(Str(Math.Abs(x1 - x2) * Scal))
        moy = down - 100 / Scal + (oft / Scal)
        mof = (x2 + x1) / 2 - mojisize * Len(sa) / 2
        Call SnpoH(x1, y(4) - oft / Scal, x2, y(4) - oft / Scal, x1, down - 100 / Scal, mof, moy, mojisize, sa, "KANJI", Gasou, Thickness, col, OrgX, OrgY)

        sa = Trim(Str(Math.Abs(x2 - x(3)) * Scal))
        moy = down - 100 / Scal + (oft / Scal)
        mof = (x2 + x(3)) / 2 - mojisize * Len(sa) / 2
        Call SnpoH(x2, y(4) - oft / Scal, x(3), y(4) - oft / Scal, x2, down - 100 / Scal, mof, moy, mojisize, sa, "KANJI", Gasou, Thickness, col, OrgX, OrgY)

        '掲載の下に寸法標記
        sa = Trim(Str(Math.Abs(y9 - y10) * Scal))
        mof = lft - 200 / Scal - (oft / Scal)
        moy = (y9 + y10) / 2 - mojisize * Len(sa) / 2
        Call SnpoV(x10 - oft / Scal, y10, x9 - oft / Scal, y9, lft - 200 / Scal, y10, mof, moy, mojisize, sa, "KANJI", Gasou, Thickness, col, OrgX, OrgY)

        sa = Trim(Str(Math.Abs(y31 - y34) * Scal))
        mof = rgt + 200 / Scal - (oft / Scal)
        moy = (y31 + y34) / 2 - mojisize * Len(sa) / 2
        Call SnpoV(x31 + oft / Scal, y31, x34 + oft / Scal, y34, rgt + 200 / Scal, y31, mof, moy, mojisize, sa, "KANJI", Gasou, Thickness, col, OrgX, OrgY)

        sa = Trim(Str(Math.Abs(x16 - x15) * Scal))
        moy = down - 200 / Scal + (oft / Scal)
        mof = (x15 + x16) / 2 - mojisize * Len(sa) / 2
        Call SnpoH(x15, y15 - oft / Scal, x16, y16 - oft / Scal, x15, down - 200 / Scal, mof, moy, mojisize, sa, "KANJI", Gasou, Thickness, col, OrgX, OrgY)

        sa = Trim(Str(Math.Abs(x9 - x12) * Scal))
        moy = up + 200 / Scal + (oft / Scal)
        mof = (x9 + x12) / 2 - mojisize * Len(sa) / 2
        ' The top overall width runs between the outer corners x9 and x12, giving a1 + 2·d1.
        Call SnpoH(x9, y9 + oft / Scal, x12, y12 + oft / Scal, x9, up + 200 / Scal, mof, moy, mojisize, sa, "KANJI", Gasou, Thickness, col, OrgX, OrgY)

        ''文字
        Call layer0("D-STR-HTXT")
        ' The leader starts three quarters of the way across the gutter, at half its depth. The
        ' offsets of 20 and 7 that follow are not divided by Scal.
        xx1 = x14 - (x14 - x1) / 4
        yy1 = y14 + Hmort / 2
        xx2 = xx1 + 20
        yy2 = yy1 - 7
        xx3 = xx2 + 20
        yy3 = yy2
        Call Dlead1(xx1, yy1, xx2, yy2, xx3, yy3, Gasou, Thickness, col, OrgX, OrgY)
        Heights = 50 / Scal
        kaku = 0
        sa = "敷モルタル"
        ' The text is placed midway along the horizontal leg from (xx2, yy2) to (xx3, yy3), at
        ' height 50/Scal with angle 0.
        Call Titles2((xx2), (yy2 + yy3) / 2, xx3, (yy2 + yy3) / 2, Heights, kaku, sa, "KANJI", OrgX, OrgY)
        ''基層
        xx1 = x16 - (x16 - x10) / 4
        yy1 = y16 + Hg / 2
        xx2 = xx1 + 20
        yy2 = yy1 - 20
        xx3 = xx2 + 20
        yy3 = yy2
        Call Dlead1(xx1, yy1, xx2, yy2, xx3, yy3, Gasou, Thickness, col, OrgX, OrgY)
        Heights = 50 / Scal
        kaku = 0
        sa = "再生クラッシャラン"
        Call Titles2((xx2), (yy2 + yy3) / 2, xx3, (yy2 + yy3) / 2, Heights, kaku, sa, "KANJI", OrgX, OrgY)

    End Sub

End Class
