' DoB1 draws two section views onto the form's drawing and dimensions both. The first view, placed
' by org(105,150), builds a sloped block from a left half and a right half, cuts a round-bottomed
' opening on the axis, and adds a mortar bed and a hatched base course below it. The second view
' moves the origin to xo6,yo6, taken from the first view. It stacks mortar, foundation concrete
' and crusher-run rectangles and adds a block outline whose shape Syur3 selects. Point lists are
' rebuilt in the x/y arrays for each kakou11 call, while corners are copied into variables not
' declared here (x4, y9, up, rgt, down, lft and others), which the later SnpoH/SnpoV calls read.
' Many of those variables are reassigned in the second view, so each dimension must be drawn
' before its inputs are overwritten.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form
    Sub DoB1()
        Dim ang0 As Double, ang1 As Double
        Dim We(,) As Double
        ReDim We(10, 10)
        Dim x(30) As Double, y(30) As Double, dleng1 As Double
        Dim txt0 As String, hx0 As Double, hy0 As Double
        Dim xo1 As Double, yo1 As Double, xo6 As Double, yo6 As Double

        org(105, 150)
        ' mojisize is the text height in drawing units, and the centring formulas also use it as
        ' one character's width; oft (20, in real units) is the gap between an outline and the
        ' start of its extension lines.
        mojisize = Mojis / Scal
        oft = 20
        layer0("D-STR")

        '玉   石
        x(1) = 0 : y(1) = 0 : x(2) = x(1) - g3 / 2 : y(2) = 0
        ' The left half of the 玉 石 profile runs outward from the axis: half the base, g3/2, then
        ' h3 further out while rising i3 (g3=40, h3=5 gives x(3)=-25); lft keeps this outermost x.
        x(3) = x(2) - h3 : y(3) = y(2) + i3
        lft = x(3)
        ' The wall top is lowered by 50/Scal, which x(6) adds back after the inward step of d31,
        ' leaving a 50/Scal notch.
        x(4) = x(3) : y(4) = y(3) + j3 + e31 - 50 / Scal
        x(5) = x(4) + d31 : y(5) = y(4)
        ' xo1,yo1 keep the inner corner of that notch; shifted by the org offsets, it becomes the
        ' second view's origin.
        xo1 = x(5) : yo1 = y(5)

        xo6 = xo1 + 105
        yo6 = yo1 + 150
        x(6) = x(5) : y(6) = y(5) + 50 / Scal

        x4 = x(6) : y4 = y(6)

        ' dleng1 is the rise of the sloped top: slope (e3-e31)/(b3-d31) times the run a3/2+d3-d31.
        ' With e3=20, e31=10, b3=60, d31=10 the slope is 0.2, so a run of 40 puts the apex x(7) 8
        ' above y(6).
        dleng1 = (e3 - e31) / (b3 - d31) * (a3 / 2 + d3 - d31)
        x(7) = 0 : y(7) = y(6) + dleng1
        ' kakou11 gets the first 7 entries of the shared arrays, so each block must refill every
        ' index up to the count it passes.
        Call kakou11(x, y, 7, Gasou, Thickness, col, OrgX, OrgY)
        '軸部
        x(1) = 0 : y(1) = 0 : x(2) = x(1) + g3 / 2 : y(2) = 0
        x9 = x(2) : y9 = y(2)

        x(3) = x(2) + h3 : y(3) = y(2) + i3
        x8 = x(3) : y8 = y(3)
        x(4) = x(3) : y(4) = y(3) + j3 + e3 - 10 / Scal
        x7 = x(4) : y7 = y(4)
        rgt = x(4)
        ' The same slope is applied over a 10/Scal chamfer only. With slope 0.2 and Scal 10, x(5)
        ' steps 1 inward and rises 1-0.2=0.8.
        dleng1 = (e3 - e31) / (b3 - d31) * 10 / Scal
        x(5) = x(4) - 10 / Scal : y(5) = y(4) + 10 / Scal - dleng1
        x6 = x(5) : y6 = y(5)
        up = y(5)
        ' y(7) is still the apex from the left-half block, so both halves close at one point on
        ' the axis; reusing index 7 in between would break that.
        x(6) = 0 : y(6) = y(7)
        Call kakou11(x, y, 6, Gasou, Thickness, col, OrgX, OrgY)
        ' The next three segments and three arcs form an opening centred on the axis: sides at
        ' ±r3, a semicircular bottom of radius r3 centred at f3+r3, and top corners rounded with
        ' rr. x10/x12 keep its sides, and y11/y13/y14 its top, side ends and lowest point.
        x(1) = -r3 : y(1) = f3 + r3
        x(2) = x(1) : y(2) = y(1) + c3 - r3 - rr
        x10 = x(2) : y10 = y(2)
        Call kakou11(x, y, 2, Gasou, Thickness, col, OrgX, OrgY)
        x(1) = -r3 + rr : y(1) = f3 + c3
        x(2) = x(1) + 2 * (r3 - rr) : y(2) = y(1)
        x11 = x(2) : y11 = y(2)
        Call kakou11(x, y, 2, Gasou, Thickness, col, OrgX, OrgY)
        x(1) = r3 : y(1) = f3 + c3 - rr
        x12 = x(1) : y12 = y(1)
        x(2) = x(1) : y(2) = y(1) - (c3 - r3 - rr)
        x13 = x(2) : y13 = y(2)
        x14 = 0 : y14 = f3
        Call kakou11(x, y, 2, Gasou, Thickness, col, OrgX, OrgY)
        ' The arc goes from 180 to 360 about (0, f3+r3), so its ends meet both side lines at y =
        ' f3+r3.
        x(1) = 0 : y(1) = f3 + r3 : ang0 = 180 : ang1 = 360
        Call arc2(x(1), y(1), r3, ang0, ang1, Gasou, Thickness, col, OrgX, OrgY)
        x(1) = -r3 + rr : y(1) = f3 + c3 - rr : ang0 = 90 : ang1 = 180
        Call arc2(x(1), y(1), rr, ang0, ang1, Gasou, Thickness, col, OrgX, OrgY)
        x(1) = r3 - rr : y(1) = f3 + c3 - rr : ang0 = 0 : ang1 = 90
        Call arc2(x(1), y(1), rr, ang0, ang1, Gasou, Thickness, col, OrgX, OrgY)
        ' The mortar bed is a g3-wide rectangle hung Hmort below the block base. x15,y15 is its
        ' top-left corner, x16,y16 its bottom-right, and x31 its right edge, which the label uses.
        x(1) = -g3 / 2 : y(1) = 0
        x15 = x(1) : y15 = y(1)
        x(2) = x(1) + g3
        y(2) = y(1)
        x(3) = x(2) : y(3) = y(2) - Hmort
        x31 = x(3)
        x(4) = x(3) - g3 : y(4) = y(3)
        x16 = x(3) : y16 = y(3)
        x(5) = x(4) : y(5) = y(4) + Hmort
        Call kakou11(x, y, 5, Gasou, Thickness, col, OrgX, OrgY)
        ' The base course is 2*Bg wide and Hg deep under the mortar. down keeps its bottom, and
        ' x(3)/x(4) stay as its bottom corners for the hatching loops.
        x(1) = -Bg : y(1) = -Hmort
        x(2) = x(1) + 2 * Bg : y(2) = y(1)
        x18 = x(2) : y18 = y(2)
        x(3) = x(2) : y(3) = y(2) - Hg
        x19 = x(3) : y19 = y(3)
        x(4) = x(3) - 2 * Bg : y(4) = y(3)
        x20 = x(4) : y20 = y(4)
        down = y(4)
        x(5) = x(4) : y(5) = y(4) + Hg
        Call kakou11(x, y, 5, Gasou, Thickness, col, OrgX, OrgY)

        layer0("D-STR-DIM")

        ' Str puts a leading space before positive numbers, which Trim removes; multiplying by
        ' Scal turns drawing units back into real lengths (4.5 at Scal 10 prints "45"). hx0
        ' centres the text by subtracting half its width: 2 characters at mojisize 2.5 shift it
        ' 2.5 left.
        txt0 = Trim(Str(System.Math.Abs(x4 - x10) * Scal))
        hy0 = up + 100 / Scal + oft / Scal
        hx0 = (x4 + x10) / 2 - mojisize * Len(txt0) / 2
        ' The upper chain x4→x10→x12→x7 shares the level up+100/Scal, and its first points start
        ' oft/Scal above up, leaving a gap above the outline.
        SnpoH(x4, up + oft / Scal, x10, up + oft / Scal, x4, up + 100 / Scal, hx0, hy0, mojisize, txt0, "KANJI", Gasou, Thickness, col, OrgX, OrgY)

        txt0 = Trim(Str(System.Math.Abs(x10 - x12) * Scal))
        hy0 = up + 100 / Scal + oft / Scal
        hx0 = (x12 + x10) / 2 - mojisize * Len(txt0) / 2
        SnpoH(x10, up + oft / Scal, x12, up + oft / Scal, x10, up + 100 / Scal, hx0, hy0, mojisize, txt0, "KANJI", Gasou, Thickness, col, OrgX, OrgY)

        txt0 = Trim(Str(System.Math.Abs(x12 - x7) * Scal))
        hy0 = up + 100 / Scal + oft / Scal
        hx0 = (x7 + x12) / 2 - mojisize * Len(txt0) / 2
        SnpoH(x12, up + oft / Scal, x7, up + oft / Scal, x12, up + 100 / Scal, hx0, hy0, mojisize, txt0, "KANJI", Gasou, Thickness, col, OrgX, OrgY)


        ' Spans involving y6 carry the quotient from dleng1, so Math.Round trims them to whole
        ' units.
        txt0 = Trim(Str(System.Math.Abs(Math.Round((y6 - y4) * Scal, 0))))
        hx0 = rgt + 100 / Scal - oft / Scal
        hy0 = (y6 + y4) / 2 - mojisize * Len(txt0) / 2
        SnpoV(rgt + oft / Scal, y6, rgt + oft / Scal, y4, rgt + 100 / Scal, y6, hx0, hy0, mojisize, txt0, "KANJI", Gasou, Thickness, col, OrgX, OrgY)

        txt0 = Trim(Str(System.Math.Abs(Math.Round((y4 - y11) * Scal, 0))))
        hx0 = rgt + 100 / Scal - oft / Scal
        hy0 = (y4 + y11) / 2 - mojisize * Len(txt0) / 2
        SnpoV(rgt + oft / Scal, y11, rgt + oft / Scal, y4, rgt + 100 / Scal, y11, hx0, hy0, mojisize, txt0, "KANJI", Gasou, Thickness, col, OrgX, OrgY)

        txt0 = Trim(Str(System.Math.Abs(y11 - y13) * Scal))
        hx0 = rgt + 100 / Scal - oft / Scal
        hy0 = (y11 + y13) / 2 - mojisize * Len(txt0) / 2
        SnpoV(rgt + oft / Scal, y13, rgt + oft / Scal, y11, rgt + 100 / Scal, y13, hx0, hy0, mojisize, txt0, "KANJI", Gasou, Thickness, col, OrgX, OrgY)

        txt0 = Trim(Str(System.Math.Abs(y13 - y14) * Scal))
        hx0 = rgt + 100 / Scal - oft / Scal
        hy0 = (y13 + y14) / 2 - mojisize * Len(txt0) / 2
        ' The opening's lowest point lies inside the profile, so its extension starts at
        ' x14+2*oft/Scal near the axis instead of at rgt.
        SnpoV(x14 + 2 * oft / Scal, y14, rgt + oft / Scal, y13, rgt + 100 / Scal, y14, hx0, hy0, mojisize, txt0, "KANJI", Gasou, Thickness, col, OrgX, OrgY)

        txt0 = Trim(Str(System.Math.Abs(y9 - y14) * Scal))
        hx0 = rgt + 100 / Scal - oft / Scal
        hy0 = (y14 + y9) / 2 - mojisize * Len(txt0) / 2
        SnpoV(x9 + oft / Scal, y9, x14 + 2 * oft / Scal, y14, rgt + 100 / Scal, y9, hx0, hy0, mojisize, txt0, "KANJI", Gasou, Thickness, col, OrgX, OrgY)

        ' A second column at rgt+200/Scal holds the base course and mortar depths, clear of the
        ' rim chain.
        txt0 = Trim(Str(System.Math.Abs(y19 - y18) * Scal))
        hx0 = rgt + 200 / Scal - oft / Scal
        hy0 = (y19 + y18) / 2 - mojisize * Len(txt0) / 2
        SnpoV(rgt + oft / Scal, y19, rgt + 2 * oft / Scal, y18, rgt + 200 / Scal, y19, hx0, hy0, mojisize, txt0, "KANJI", Gasou, Thickness, col, OrgX, OrgY)

        txt0 = Trim(Str(System.Math.Abs(y15 - y16) * Scal))
        hx0 = rgt + 200 / Scal - oft / Scal
        hy0 = (y15 + y16) / 2 - mojisize * Len(txt0) / 2
        SnpoV(rgt + oft / Scal, y16, rgt + 2 * oft / Scal, y15, rgt + 200 / Scal, y16, hx0, hy0, mojisize, txt0, "KANJI", Gasou, Thickness, col, OrgX, OrgY)

        ' The lower chain x20→x15→x16→x19 runs along the base course at down-100/Scal.
        txt0 = Trim(Str(System.Math.Abs(x20 - x15) * Scal))
        hy0 = down - 100 / Scal + oft / Scal
        hx0 = (x20 + x15) / 2 - mojisize * Len(txt0) / 2
        SnpoH(x20, down - oft / Scal, x15, down - oft / Scal, x20, down - 100 / Scal, hx0, hy0, mojisize, txt0, "KANJI", Gasou, Thickness, col, OrgX, OrgY)

        txt0 = Trim(Str(System.Math.Abs(x15 - x16) * Scal))
        hy0 = down - 100 / Scal + oft / Scal
        hx0 = (x15 + x16) / 2 - mojisize * Len(txt0) / 2
        SnpoH(x15, down - oft / Scal, x16, down - oft / Scal, x15, down - 100 / Scal, hx0, hy0, mojisize, txt0, "KANJI", Gasou, Thickness, col, OrgX, OrgY)

        txt0 = Trim(Str(System.Math.Abs(x16 - x19) * Scal))
        hy0 = down - 100 / Scal + oft / Scal
        hx0 = (x16 + x19) / 2 - mojisize * Len(txt0) / 2
        SnpoH(x16, down - oft / Scal, x19, down - oft / Scal, x16, down - 100 / Scal, hx0, hy0, mojisize, txt0, "KANJI", Gasou, Thickness, col, OrgX, OrgY)

        ' Overall spans (x4 to x7, y6 to y9, x20 to x19) sit one step further out, at 200/Scal,
        ' outside the chains they total.
        txt0 = Trim(Str(System.Math.Abs(x4 - x7) * Scal))
        hy0 = up + 200 / Scal + oft / Scal
        hx0 = (x4 + x7) / 2 - mojisize * Len(txt0) / 2
        SnpoH(x4, y4 + oft / Scal, x7, y7 + oft / Scal, x4, up + 200 / Scal, hx0, hy0, mojisize, txt0, "KANJI", Gasou, Thickness, col, OrgX, OrgY)

        txt0 = Trim(Str(System.Math.Abs(Math.Round((y6 - y9) * Scal, 0))))
        hx0 = rgt + 200 / Scal - oft / Scal
        hy0 = (y6 + y9) / 2 - mojisize * Len(txt0) / 2
        SnpoV(x6 + oft / Scal, y6, x9 + oft / Scal, y9, rgt + 200 / Scal, y6, hx0, hy0, mojisize, txt0, "KANJI", Gasou, Thickness, col, OrgX, OrgY)

        txt0 = Trim(Str(System.Math.Abs(x20 - x19) * Scal))
        hy0 = down - 200 / Scal + oft / Scal
        hx0 = (x20 + x19) / 2 - mojisize * Len(txt0) / 2
        SnpoH(x20, y20 - oft / Scal, x19, y19 - oft / Scal, x20, down - 200 / Scal, hx0, hy0, mojisize, txt0, "KANJI", Gasou, Thickness, col, OrgX, OrgY)

        layer0("D-STR-HTXT")
        ' The leader starts three quarters of the way from the axis to the mortar's right edge, at
        ' mid-depth; its 20 and 7 offsets are not divided by Scal, so it keeps the same size at
        ' any scale.
        xx1 = 3 * x31 / 4
        yy1 = (y15 + y16) / 2
        xx2 = xx1 + 20
        yy2 = yy1 - 7
        xx3 = xx2 + 20
        yy3 = yy2
        Call Dlead1(xx1, yy1, xx2, yy2, xx3, yy3, Gasou, Thickness, col, OrgX, OrgY)
        Heights = 50 / Scal
        kaku = 0
        txt0 = "敷モルタル"
        Call Titles2(xx2, (yy2 + yy3) / 2, xx3, (yy2 + yy3) / 2, Heights, kaku, txt0, "KANJI", OrgX, OrgY)

        xx1 = 3 * x18 / 4
        yy1 = (y18 + y19) / 2
        xx2 = xx1 + 20
        yy2 = yy1 - 20
        xx3 = xx2 + 20
        yy3 = yy2
        Call Dlead1(xx1, yy1, xx2, yy2, xx3, yy3, Gasou, Thickness, col, OrgX, OrgY)
        Heights = 50 / Scal
        kaku = 0
        txt0 = "再生クラッシャラン"
        Call Titles2(xx2, (yy2 + yy3) / 2, xx3, (yy2 + yy3) / 2, Heights, kaku, txt0, "KANJI", OrgX, OrgY)

        layer0("D-STR")
        ' Kas counts rows of circles 50 real units tall. Hg is in drawing units, so Hg*Scal/50
        ' rows fill the depth: Hg 30 at Scal 10 gives 300/50 = 6 rows.
        Kas = Hg * Scal / 50
        For i = 1 To 3
            For j = 1 To Kas
                ' From the bottom-left corner x(4),y(4), full circles fill columns at 25, 75 and
                ' 125/Scal, and the loop below adds partial circles at 175/Scal.
                xx1 = x(4) + 25 * (i * 2 - 1) / Scal : yy1 = y(4) + 25 * (2 * j - 1) / Scal
                Call en(xx1, yy1, 25 / Scal, col, OrgX, OrgY)
            Next
        Next
        ang0 = 60 : ang1 = 300
        For j = 1 To Kas
            xx1 = x(4) + 175 / Scal : yy1 = y(4) + 25 * (2 * j - 1) / Scal
            Call arc2(xx1, yy1, 25 / Scal, ang0, ang1, Gasou, Thickness, col, OrgX, OrgY)
        Next
        For i = 1 To 3
            For j = 1 To Kas
                xx1 = x(3) - 25 * (i * 2 - 1) / Scal : yy1 = y(3) + 25 * (2 * j - 1) / Scal
                Call en(xx1, yy1, 25 / Scal, col, OrgX, OrgY)
            Next
        Next
        ' The mirror hatch steps left from the bottom-right corner x(3); 240 to 120 is the
        ' left-right mirror of 60 to 300.
        ang0 = 240 : ang1 = 120
        For j = 1 To Kas
            xx1 = x(3) - 175 / Scal : yy1 = y(3) + 25 * (2 * j - 1) / Scal
            Call arc2(xx1, yy1, 25 / Scal, ang0, ang1, Gasou, Thickness, col, OrgX, OrgY)
        Next

        layer0("D-STR")
        ' The second view stacks its layers below y=0, each with its right edge at x=-d31.
        ' y15-y18, x17, x18 and x20 are reassigned from here on.
        org(xo6, yo6)
        x(1) = -d31 : y(1) = 0
        y18 = y(1)
        x32 = x(1)
        ' FmortB/H, FkisoB/H and FsaisB/H are real lengths divided by Scal; each rectangle starts
        ' at the previous one's bottom-right corner x(2),y(2).
        x(2) = x(1) : y(2) = -FmortH / Scal  '左側付け根
        x(3) = x(2) - FmortB / Scal : y(3) = y(2)
        y17 = y(3) : x17 = x(3)
        x(4) = x(3) : y(4) = y(3) + FmortH / Scal
        x(5) = x(1) : y(5) = y(1)
        Call kakou11(x, y, 5, Gasou, Thickness, col, xo6, yo6)
        x(1) = x(2) : y(1) = y(2)
        x35 = x(1) : y35 = y(1)
        x(2) = x(1) : y(2) = y(1) - FkisoH / Scal
        x(3) = x(2) - FkisoB / Scal : y(3) = y(2)
        y16 = y(3) : x18 = x(3)
        x(4) = x(3) : y(4) = y(3) + FkisoH / Scal
        x(5) = x(1) : y(5) = y(1)
        Call kakou11(x, y, 5, Gasou, Thickness, col, xo6, yo6)
        x(1) = x(2) : y(1) = y(2)
        x40 = x(1) : y40 = y(1)
        x(2) = x(1) : y(2) = y(1) - FsaisH / Scal
        ' x1,y1 and x2,y2 keep the crusher-run's bottom corners for the hatch, and down and lft
        ' keep its bottom and left edge for the dimensions.
        x2 = x(2) : y2 = y(2) : down = y(2)
        x(3) = x(2) - FsaisB / Scal : y(3) = y(2)
        x1 = x(3) : y1 = y(3) : lft = x(3)
        y15 = y(3) : x20 = x(3)
        x(4) = x(3) : y(4) = y(3) + FsaisH / Scal
        x(5) = x(1) : y(5) = y(1)
        Call kakou11(x, y, 5, Gasou, Thickness, col, xo6, yo6)
        layer0("D-STR-DIM")
        ' The left vertical chain gives the crusher-run, foundation and mortar depths, from y15 up
        ' to y18 = 0.
        txt0 = Trim(Str(System.Math.Abs(Math.Round((y15 - y16) * Scal, 0))))
        hx0 = lft - 100 / Scal - oft / Scal
        hy0 = (y15 + y16) / 2 - mojisize * Len(txt0) / 2
        SnpoV(lft - oft / Scal, y15, lft - oft / Scal, y16, lft - 100 / Scal, y15, hx0, hy0, mojisize, txt0, "KANJI", Gasou, Thickness, col, OrgX, OrgY)
        txt0 = Trim(Str(System.Math.Abs(Math.Round((y16 - y17) * Scal, 0))))
        hx0 = lft - 100 / Scal - oft / Scal
        hy0 = (y17 + y16) / 2 - mojisize * Len(txt0) / 2
        SnpoV(lft - oft / Scal, y16, lft - oft / Scal, y17, lft - 100 / Scal, y16, hx0, hy0, mojisize, txt0, "KANJI", Gasou, Thickness, col, OrgX, OrgY)
        txt0 = Trim(Str(System.Math.Abs(Math.Round((y17 - y18) * Scal, 0))))
        hx0 = lft - 100 / Scal - oft / Scal
        hy0 = (y17 + y18) / 2 - mojisize * Len(txt0) / 2
        SnpoV(lft - oft / Scal, y17, lft - oft / Scal, y18, lft - 100 / Scal, y17, hx0, hy0, mojisize, txt0, "KANJI", Gasou, Thickness, col, OrgX, OrgY)
        ' The widths stack at 300, 200 and 100/Scal below down, widest lowest, all measured to the
        ' shared right edge x40 = -d31.
        txt0 = Trim(Str(System.Math.Abs(x20 - x40) * Scal))
        hy0 = down - 300 / Scal + oft / Scal
        hx0 = (x20 + x40) / 2 - mojisize * Len(txt0) / 2
        SnpoH(x20, down - oft / Scal, x40, down - oft / Scal, x20, down - 300 / Scal, hx0, hy0, mojisize, txt0, "KANJI", Gasou, Thickness, col, OrgX, OrgY)

        txt0 = Trim(Str(System.Math.Abs(x40 - x18) * Scal))
        hy0 = down - 200 / Scal + oft / Scal
        hx0 = (x40 + x18) / 2 - mojisize * Len(txt0) / 2
        SnpoH(x18, down - oft / Scal, x40, down - oft / Scal, x18, down - 200 / Scal, hx0, hy0, mojisize, txt0, "KANJI", Gasou, Thickness, col, OrgX, OrgY)

        txt0 = Trim(Str(System.Math.Abs(x17 - x40) * Scal))
        hy0 = down - 100 / Scal + oft / Scal
        hx0 = (x40 + x17) / 2 - mojisize * Len(txt0) / 2
        SnpoH(x17, down - oft / Scal, x40, down - oft / Scal, x17, down - 100 / Scal, hx0, hy0, mojisize, txt0, "KANJI", Gasou, Thickness, col, OrgX, OrgY)

        layer0("D-STR")
        ' Syur3 from 1 to 4 selects the trapezoid outline; any other value selects the second
        ' outline.
        If Syur3 = 1 Or Syur3 = 2 Or Syur3 = 3 Or Syur3 = 4 Then
            '１段
            x(1) = 0 : y(1) = 0
            x38 = x(1) : y38 = y(1)
            x(2) = -b1 / Scal : y(2) = y(1)
            x11 = x(2)
            x(3) = x(2) + (b1 - a1) / 2 / Scal
            y(3) = y(2) + (h1 - R1) / Scal
            x10 = x(3)
            Call kakou11(x, y, 3, Gasou, Thickness, col, xo6, yo6)

            x(1) = x(3) + R1 / Scal : y(1) = h1 / Scal
            x3 = x(1) : y3 = y(1) - R1 / Scal
            Me.Top = y3
            x39 = x(1) : y39 = y(1)

            x(2) = -(b1 - a1) / 2 / Scal - R1 / Scal : y(2) = y(1)
            x4 = x(2) : y4 = y(2) - R1 / Scal
            y19 = y(2)
            up = y(2)
            Call kakou11(x, y, 2, Gasou, Thickness, col, xo6, yo6)

            x(1) = -(b1 - a1) / 2 / Scal : y(1) = h1 / Scal - R1 / Scal
            x12 = x(1)
            x(2) = 0 : y(2) = 0
            x13 = x(2)
            Call kakou11(x, y, 2, Gasou, Thickness, col, xo6, yo6)

            ang0 = 90 : ang1 = 180
            Call arc2(x3, y3, R1 / Scal, ang0, ang1, Gasou, Thickness, col, OrgX, OrgY)

            ang0 = 0 : ang1 = 90
            Call arc2(x4, y4, R1 / Scal, ang0, ang1, Gasou, Thickness, col, OrgX, OrgY)

            layer0("D-STR-DIM")
            ' The height h1 runs from y18 = 0 up to y19, on the same lft-100/Scal line as the
            ' layer depths.
            txt0 = Trim(Str(System.Math.Abs(Math.Round((y18 - y19) * Scal, 0))))
            hx0 = lft - 100 / Scal - oft / Scal
            hy0 = (y18 + y19) / 2 - mojisize * Len(txt0) / 2
            SnpoV(lft - oft / Scal, y18, lft - oft / Scal, y19, lft - 100 / Scal, y18, hx0, hy0, mojisize, txt0, "KANJI", Gasou, Thickness, col, OrgX, OrgY)

            txt0 = Trim(Str(System.Math.Abs(x10 - x11) * Scal))
            hy0 = up + 100 / Scal + oft / Scal
            hx0 = (x11 + x10) / 2 - mojisize * Len(txt0) / 2
            SnpoH(x11, up + oft / Scal, x10, up + oft / Scal, x11, up + 100 / Scal, hx0, hy0, mojisize, txt0, "KANJI", Gasou, Thickness, col, OrgX, OrgY)

            txt0 = Trim(Str(System.Math.Abs(x10 - x12) * Scal))
            hy0 = up + 100 / Scal + oft / Scal
            hx0 = (x12 + x10) / 2 - mojisize * Len(txt0) / 2
            SnpoH(x10, up + oft / Scal, x12, up + oft / Scal, x10, up + 100 / Scal, hx0, hy0, mojisize, txt0, "KANJI", Gasou, Thickness, col, OrgX, OrgY)

            txt0 = Trim(Str(System.Math.Abs(x12 - x13) * Scal))
            hy0 = up + 100 / Scal + oft / Scal
            hx0 = (x13 + x12) / 2 - mojisize * Len(txt0) / 2
            SnpoH(x12, up + oft / Scal, x13, up + oft / Scal, x12, up + 100 / Scal, hx0, hy0, mojisize, txt0, "KANJI", Gasou, Thickness, col, OrgX, OrgY)

            txt0 = Trim(Str(System.Math.Abs(x11 - x13) * Scal))
            hy0 = up + 200 / Scal + oft / Scal
            hx0 = (x13 + x11) / 2 - mojisize * Len(txt0) / 2
            SnpoH(x11, up + oft / Scal, x13, up + oft / Scal, x11, up + 200 / Scal, hx0, hy0, mojisize, txt0, "KANJI", Gasou, Thickness, col, OrgX, OrgY)
        Else
            ''２段
            layer0("D-STR")
            ' This outline has a vertical back at -b1, a flat top a1-R1 long, one corner rounded
            ' with R1, and a straight line back to (0,0). With b1=300, a1=200, R1=20 and Scal 10:
            ' x10=-30 and x11=-12, giving 180, 120 and 300.
            x(1) = 0 : y(1) = 0
            x12 = x(1)
            x38 = x(1) : y38 = y(1)
            x(2) = -b1 / Scal : y(2) = y(1)
            x(3) = x(2) : y(3) = y(2) + h1 / Scal
            x10 = x(3) : up = y(3)
            x39 = x(3) : y39 = y(3)
            x(4) = x(3) + a1 / Scal - R1 / Scal : y(4) = y(3)
            y19 = y(4)
            Call kakou11(x, y, 4, Gasou, Thickness, col, xo6, yo6)

            x(1) = x(4) + R1 / Scal : y(1) = y(4) - R1 / Scal
            x(2) = 0 : y(2) = 0
            Call kakou11(x, y, 2, Gasou, Thickness, col, xo6, yo6)

            x(1) = x(4) : y(1) = y(4) - R1 / Scal
            x11 = x(1)
            ang0 = 0 : ang1 = 90
            Call arc2(x(1), y(1), R1 / Scal, ang0, ang1, Gasou, Thickness, col, OrgX, OrgY)

            '寸法
            layer0("D-STR-DIM")
            txt0 = Trim(Str(System.Math.Abs(Math.Round((y18 - y19) * Scal, 0))))
            hx0 = lft - 100 / Scal - oft / Scal
            hy0 = (y18 + y19) / 2 - mojisize * Len(txt0) / 2
            SnpoV(lft - oft / Scal, y18, lft - oft / Scal, y19, lft - 100 / Scal, y18, hx0, hy0, mojisize, txt0, "KANJI", Gasou, Thickness, col, OrgX, OrgY)

            txt0 = Trim(Str(System.Math.Abs(x10 - x11) * Scal))
            hy0 = up + 100 / Scal + oft / Scal
            hx0 = (x11 + x10) / 2 - mojisize * Len(txt0) / 2
            SnpoH(x10, up + oft / Scal, x11, up + oft / Scal, x10, up + 100 / Scal, hx0, hy0, mojisize, txt0, "KANJI", Gasou, Thickness, col, OrgX, OrgY)

            txt0 = Trim(Str(System.Math.Abs(x11 - x12) * Scal))
            hy0 = up + 100 / Scal + oft / Scal
            hx0 = (x12 + x11) / 2 - mojisize * Len(txt0) / 2
            SnpoH(x11, up + oft / Scal, x12, up + oft / Scal, x11, up + 100 / Scal, hx0, hy0, mojisize, txt0, "KANJI", Gasou, Thickness, col, OrgX, OrgY)

            txt0 = Trim(Str(System.Math.Abs(x10 - x12) * Scal))
            hy0 = up + 200 / Scal + oft / Scal
            hx0 = (x12 + x10) / 2 - mojisize * Len(txt0) / 2
            SnpoH(x10, up + oft / Scal, x12, up + oft / Scal, x10, up + 200 / Scal, hx0, hy0, mojisize, txt0, "KANJI", Gasou, Thickness, col, OrgX, OrgY)

        End If

        layer0("D-STR")
        ' FsaisH is still in real units, so unlike Hg it is not multiplied by Scal (FsaisH 100
        ' gives 2 rows). Each side gets two full columns plus a partial column at 125/Scal.
        Kas = FsaisH / 50
        For i = 1 To 2
            For j = 1 To Kas
                xx1 = x1 + 25 * (i * 2 - 1) / Scal : yy1 = y1 + 25 * (2 * j - 1) / Scal
                Call en(xx1, yy1, 25 / Scal, col, OrgX, OrgY)
            Next
        Next
        ang0 = 60 : ang1 = 300
        For j = 1 To Kas
            xx1 = x1 + 125 / Scal : yy1 = y1 + 25 * (2 * j - 1) / Scal
            Call arc2(xx1, yy1, 25 / Scal, ang0, ang1, Gasou, Thickness, col, OrgX, OrgY)
        Next
        For i = 1 To 2
            For j = 1 To Kas
                xx1 = x2 - 25 * (i * 2 - 1) / Scal : yy1 = y2 + 25 * (2 * j - 1) / Scal
                Call en(xx1, yy1, 25 / Scal, col, OrgX, OrgY)
            Next
        Next
        ang0 = 240 : ang1 = 120
        For j = 1 To Kas
            xx1 = x2 - 125 / Scal : yy1 = y2 + 25 * (2 * j - 1) / Scal
            Call arc2(xx1, yy1, 25 / Scal, ang0, ang1, Gasou, Thickness, col, OrgX, OrgY)
        Next

        layer0("D-STR-HTXT")
        ' In the second view the leaders drop 30 to 35 and then run left, and Titles2 receives xx3
        ' as both of its x values.
        xx1 = (x17 + x32) / 2
        yy1 = (y17 + y18) / 2
        xx2 = xx1
        yy2 = yy1 - 30
        xx3 = xx2 - 15
        yy3 = yy2
        Call Dlead1(xx1, yy1, xx2, yy2, xx3, yy3, Gasou, Thickness, col, OrgX, OrgY)
        Heights = 50 / Scal
        kaku = 0
        txt0 = "敷モルタル"
        Call Titles2(xx3, (yy2 + yy3) / 2, xx3, (yy2 + yy3) / 2, Heights, kaku, txt0, "KANJI", OrgX, OrgY)

        xx1 = (x18 + x35) / 2
        yy1 = (y35 + y16) / 2
        xx2 = xx1
        yy2 = yy1 - 35
        xx3 = xx2 - 25
        yy3 = yy2
        Call Dlead1(xx1, yy1, xx2, yy2, xx3, yy3, Gasou, Thickness, col, OrgX, OrgY)
        Heights = 50 / Scal
        kaku = 0
        txt0 = "基礎コンクリート"
        Call Titles2(xx3, (yy2 + yy3) / 2, xx3, (yy2 + yy3) / 2, Heights, kaku, txt0, "KANJI", OrgX, OrgY)

        xx1 = 3 * x1 / 4
        yy1 = (y1 + y40) / 2
        xx2 = xx1 - 20
        yy2 = yy1 - 20
        xx3 = xx2 - 20
        yy3 = yy2
        Call Dlead1(xx1, yy1, xx2, yy2, xx3, yy3, Gasou, Thickness, col, OrgX, OrgY)
        Heights = 50 / Scal
        kaku = 0
        txt0 = "再生クラッシャラン"
        Call Titles2(xx3, (yy2 + yy3) / 2, xx3, (yy2 + yy3) / 2, Heights, kaku, txt0, "KANJI", OrgX, OrgY)

        ' The name leader starts midway between (0,0) and x39,y39, a top-left corner of the
        ' outline, and rises at 45°. Dividing 300/Scal by √2 on each axis makes that diagonal
        ' 300/Scal long (21.2 each way at Scal 10), and it then runs 600/Scal to the left.
        xx1 = (x38 + x39) / 2
        yy1 = (y38 + y39) / 2
        xx2 = xx1 - 300 / Scal / Math.Sqrt(2)
        yy2 = yy1 + 300 / Scal / Math.Sqrt(2)
        xx3 = xx2 - 600 / Scal
        yy3 = yy2
        Call Dlead1(xx1, yy1, xx2, yy2, xx3, yy3, Gasou, Thickness, col, OrgX, OrgY)
        Heights = 60 / Scal
        kaku = 0
        ' namae and Names are written as two lines, 4 units apart, both starting at xx3.
        txt0 = namae
        Call Titles2(xx3, (yy2 + yy3) / 2, xx3 + 10, (yy2 + yy3) / 2, Heights, kaku, txt0, "KANJI", OrgX, OrgY)
        kaku = 0
        txt0 = Names
        Call Titles2(xx3, (yy2 + yy3) / 2 - 4, xx3 + 10, (yy2 + yy3) / 2 - 4, Heights, kaku, txt0, "KANJI", OrgX, OrgY)

    End Sub


End Class
