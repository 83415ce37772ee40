' Builds one cross-section drawing in DoA1. It draws the outer profile as two mirrored halves
' about x = 0, then an inner opening made of two walls, a top line, a half-circle bottom and two
' corner arcs. Below y = 0 it draws a bedding layer and a wider base layer, fills the base with
' circles and adds two leader labels. Geometry is in drawing units (real sizes divided by Scal),
' and each dimension text multiplies a distance by Scal to show it in real units. Points saved in
' x1..y20, lft, rgt, up and down while outlining are read later by the SnpoV and SnpoH calls, so
' each outline must be drawn before the dimensions that use its points.
Option Strict Off       '　☆注意！！
Option Explicit On
Imports System.Math
Imports System.Drawing.Text
Imports System.Drawing.Imaging
Imports System.Drawing.Drawing2D

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Public Sub DoA1()

        Dim bb As Double, aa As Double

        Dim orgData(0 To 10, 0 To 10) As Double
        Dim mojiX As Double

        Dim moji As String, mojiY As Double

        ' h and k are one point buffer, indexed from 1 and reused for every shape. Each shape
        ' overwrites only entries 1 up to the count it passes to kakou11. The circle fill further
        ' down relies on h(3), h(4), k(3) and k(4) still holding the base-layer corners.
        Dim h(30) As Double, k(30) As Double
        Call org(105, 150)

        ' Text height in drawing units, so printed text keeps the size Mojis at any scale; for
        ' example, Mojis 50 at Scal 20 gives 2.5.
        mojisize = Mojis / Scal

        oft = 20
        layer0("D-STR")
        h(1) = 0
        k(1) = 0
        ' Left half of the outer profile, from the centre line outward and up: half of g2 along
        ' the bottom, then a slope of h2 across and i2 up, then a vertical edge.
        h(2) = h(1) - g2 / 2
        k(2) = 0
        x1 = h(2)
        y1 = k(2)
        h(3) = h(2) - h2
        k(3) = k(2) + i2
        x2 = h(3)
        y2 = k(3)
        lft = h(3)
        h(4) = h(3)
        ' Stops 10/Scal below the top so that points 4 and 5 form a 10-unit 45° chamfer; point 6
        ' then returns to x = 0 at the top level saved in up.
        k(4) = k(3) + j2 - 10 / Scal
        x3 = h(4)
        y3 = k(4)
        h(5) = h(4) + 10 / Scal
        k(5) = k(4) + 10 / Scal
        x4 = h(5)
        y4 = k(5)
        up = k(5)
        h(6) = 0
        k(6) = k(5)
        x5 = h(6)
        y5 = k(6)
        Call kakou11(h, k, 6, Gasou, Thickness, col, OrgX, OrgY)

        layer0("D-STR-DIM")
        ' Str puts a leading blank before positive numbers, which Trim removes. For example, with
        ' i2 = 7.5 and Scal = 20 the text is "150".
        moji = Trim(Str(Abs(y1 - y2) * Scal))
        mojiX = lft - 100 / Scal - oft / Scal
        ' Centres the text on the span by allowing mojisize per character: "150" at mojisize 2.5
        ' starts 3.75 below the midpoint.
        mojiY = (y1 + y2) / 2 - mojisize * Len(moji) / 2
        ' The two measured points are moved left by oft/Scal, the dimension line sits at lft -
        ' 100/Scal, and the text goes oft/Scal further out.
        SnpoV(x1 - oft / Scal, y1, x2 - oft / Scal, y2, lft - 100 / Scal, y1, mojiX, mojiY, mojisize, moji, "KANJI", Gasou, Thickness, col, OrgX, OrgY)
        moji = Trim(Str(Abs(y2 - y4) * Scal))
        mojiX = lft - 100 / Scal - oft / Scal
        mojiY = (y2 + y4) / 2 - mojisize * Len(moji) / 2
        SnpoV(x2 - oft / Scal, y2, x4 - oft / Scal, y4, lft - 100 / Scal, y2, mojiX, mojiY, mojisize, moji, "KANJI", Gasou, Thickness, col, OrgX, OrgY)

        layer0("D-STR")
        Call org(105, 150)
        h(1) = 0
        k(1) = 0
        ' Mirror of the left half: each x offset changes sign, the y values are the same, and the
        ' corner x is saved in rgt.
        h(2) = h(1) + g2 / 2
        k(2) = 0
        x9 = h(2)
        y9 = k(2)
        h(3) = h(2) + h2
        k(3) = k(2) + i2
        x8 = h(3)
        y8 = k(3)
        h(4) = h(3)
        k(4) = k(3) + j2 - 10 / Scal
        x7 = h(4)
        y7 = k(4)
        rgt = h(4)
        h(5) = h(4) - 10 / Scal
        k(5) = k(4) + 10 / Scal
        x6 = h(5)
        y6 = k(5)
        h(6) = 0
        k(6) = k(5)
        Call kakou11(h, k, 6, Gasou, Thickness, col, OrgX, OrgY)

        Call org(105, 150)
        ' Inner opening: its left wall is at x = -r2 and runs up from the height where the bottom
        ' half-circle meets it to where the top-left corner arc starts.
        h(1) = -r2
        k(1) = f2 + r2
        h(2) = h(1)
        k(2) = k(1) + c2 - r2 - rr
        x10 = h(2)
        y10 = k(2)
        Call kakou11(h, k, 2, Gasou, Thickness, col, OrgX, OrgY)

        Call org(105, 150)
        h(1) = -r2 + rr
        k(1) = f2 + c2
        ' The top line spans the gap between the two corner arcs, 2*(r2 - rr) wide.
        h(2) = h(1) + 2 * (r2 - rr)
        k(2) = k(1)
        x11 = h(2)
        y11 = k(2)
        Call kakou11(h, k, 2, Gasou, Thickness, col, OrgX, OrgY)

        Call org(105, 150)
        h(1) = r2
        k(1) = f2 + c2 - rr
        x12 = h(1)
        y12 = k(1)
        h(2) = h(1)
        k(2) = k(1) - (c2 - r2 - rr)
        x13 = h(2)
        y13 = k(2)
        Call kakou11(h, k, 2, Gasou, Thickness, col, OrgX, OrgY)

        h(1) = 0
        k(1) = f2 + r2
        aa = 180
        bb = 360
        ' Centred at (0, f2 + r2) with radius r2, so the arc's ends at 180° and 360° meet the
        ' bottoms of both walls, and its lowest point (0, f2) is kept as x14, y14.
        Call arc2(h(1), k(1), r2, aa, bb, Gasou, Thickness, col, OrgX, OrgY)
        x14 = 0
        y14 = f2
        h(1) = -r2 + rr
        k(1) = f2 + c2 - rr
        aa = 90
        bb = 180
        Call arc2(h(1), k(1), rr, aa, bb, Gasou, Thickness, col, OrgX, OrgY)

        h(1) = r2 - rr
        k(1) = f2 + c2 - rr
        aa = 0
        bb = 90
        Call arc2(h(1), k(1), rr, aa, bb, Gasou, Thickness, col, OrgX, OrgY)

        layer0("D-STR-DIM")
        moji = Trim(Str(Abs(x3 - x10) * Scal))
        ' The chained top dimensions sit one tier out at up + 100/Scal; overall sizes use a second
        ' tier at 200/Scal so the two rows don't overlap.
        mojiY = up + 100 / Scal + oft / Scal
        mojiX = (x3 + x10) / 2 - mojisize * Len(moji) / 2
        SnpoH(x3, up + oft / Scal, x10, up + oft / Scal, x3, up + 100 / Scal, mojiX, mojiY, mojisize, moji, "KANJI", Gasou, Thickness, col, OrgX, OrgY)
        moji = Trim(Str(Abs(x10 - x12) * Scal))
        mojiY = up + 100 / Scal + oft / Scal
        mojiX = (x10 + x12) / 2 - mojisize * Len(moji) / 2
        SnpoH(x10, up + oft / Scal, x12, up + oft / Scal, x10, up + 100 / Scal, mojiX, mojiY, mojisize, moji, "KANJI", Gasou, Thickness, col, OrgX, OrgY)
        moji = Trim(Str(Abs(x12 - x7) * Scal))
        mojiY = up + 100 / Scal + oft / Scal
        mojiX = (x12 + x7) / 2 - mojisize * Len(moji) / 2
        SnpoH(x12, up + oft / Scal, x7, up + oft / Scal, x12, up + 100 / Scal, mojiX, mojiY, mojisize, moji, "KANJI", Gasou, Thickness, col, OrgX, OrgY)
        moji = Trim(Str(Abs(y6 - y11) * Scal))
        mojiX = rgt + 100 / Scal - oft / Scal
        mojiY = (y6 + y11) / 2 - mojisize * Len(moji) / 2
        SnpoV(rgt + oft / Scal, y11, x6 + oft / Scal, y6, rgt + 100 / Scal, y11, mojiX, mojiY, mojisize, moji, "KANJI", Gasou, Thickness, col, OrgX, OrgY)
        moji = Trim(Str(Abs(y11 - y13) * Scal))
        mojiX = rgt + 100 / Scal - oft / Scal
        mojiY = (y11 + y13) / 2 - mojisize * Len(moji) / 2
        SnpoV(rgt + oft / Scal, y13, rgt + oft / Scal, y11, rgt + 100 / Scal, y13, mojiX, mojiY, mojisize, moji, "KANJI", Gasou, Thickness, col, OrgX, OrgY)
        moji = Trim(Str(Abs(y13 - y14) * Scal))
        mojiX = rgt + 100 / Scal - oft / Scal
        mojiY = (y13 + y14) / 2 - mojisize * Len(moji) / 2
        ' The lower extension is taken from 2*oft/Scal right of the half-circle's lowest point on
        ' the centre line, not from the outer edge.
        SnpoV(x14 + 2 * oft / Scal, y14, rgt + oft / Scal, y13, rgt + 100 / Scal, y14, mojiX, mojiY, mojisize, moji, "KANJI", Gasou, Thickness, col, OrgX, OrgY)
        moji = Trim(Str(Abs(y14 - y9) * Scal))
        mojiX = rgt + 100 / Scal - oft / Scal
        mojiY = (y14 + y9) / 2 - mojisize * Len(moji) / 2
        SnpoV(x9 + oft / Scal, y9, x14 + 2 * oft / Scal, y14, rgt + 100 / Scal, y9, mojiX, mojiY, mojisize, moji, "KANJI", Gasou, Thickness, col, OrgX, OrgY)

        layer0("D-STR")
        ' Bedding layer: a rectangle g2 wide running from y = 0 down to -Hmort; y31 keeps its top
        ' level for the label placed later.
        h(1) = -g2 / 2
        k(1) = 0
        x15 = h(1)
        y15 = k(1)
        h(2) = h(1) + g2
        k(2) = k(1)
        y31 = k(2)
        h(3) = h(2)
        k(3) = k(2) - Hmort
        x16 = h(3)
        y16 = k(3)
        h(4) = h(3) - g2
        k(4) = k(3)
        x17 = h(4)
        y17 = k(4)
        h(5) = h(4)
        k(5) = k(4) + Hmort
        Call kakou11(h, k, 5, Gasou, Thickness, col, OrgX, OrgY)

        Call org(105, 150)
        ' The base layer sits right under the bedding layer and is wider by Bg on each side; its
        ' bottom edge is saved as down.
        h(1) = -g2 / 2 - Bg
        k(1) = 0 - Hmort
        x18 = h(1)
        y18 = k(1)
        h(2) = h(1) + g2 + 2 * Bg
        k(2) = k(1)
        y32 = k(2)
        h(3) = h(2)
        k(3) = k(2) - Hg
        x19 = h(3)
        y19 = k(3)
        h(4) = h(3) - g2 - 2 * Bg
        k(4) = k(3)
        x20 = h(4)
        y20 = k(4)
        down = k(4)
        h(5) = h(4)
        k(5) = k(4) + Hg
        Call kakou11(h, k, 5, Gasou, Thickness, col, OrgX, OrgY)

        layer0("D-STR-DIM")
        moji = Trim(Str(Abs(y20 - y18) * Scal))
        mojiX = lft - 100 / Scal - oft / Scal
        mojiY = (y20 + y18) / 2 - mojisize * Len(moji) / 2
        SnpoV(x20 - oft / Scal, y20, x18 - oft / Scal, y18, lft - 100 / Scal, y20, mojiX, mojiY, mojisize, moji, "KANJI", Gasou, Thickness, col, OrgX, OrgY)
        moji = Trim(Str(Abs(y18 - y15) * Scal))
        mojiX = lft - 100 / Scal - oft / Scal
        mojiY = (y18 + y15) / 2 - mojisize * Len(moji) / 2
        SnpoV(x18 - oft / Scal, y18, x15 - oft / Scal, y15, lft - 100 / Scal, y18, mojiX, mojiY, mojisize, moji, "KANJI", Gasou, Thickness, col, OrgX, OrgY)
        moji = Trim(Str(Abs(x20 - x17) * Scal))
        mojiY = down - 100 / Scal + oft / Scal
        mojiX = (x20 + x17) / 2 - mojisize * Len(moji) / 2
        SnpoH(x20, down - oft / Scal, x17, down - oft / Scal, x20, down - 100 / Scal, mojiX, mojiY, mojisize, moji, "KANJI", Gasou, Thickness, col, OrgX, OrgY)
        moji = Trim(Str(Abs(x17 - x16) * Scal))
        mojiY = down - 100 / Scal + oft / Scal
        mojiX = (x17 + x16) / 2 - mojisize * Len(moji) / 2
        SnpoH(x17, down - oft / Scal, x16, down - oft / Scal, x17, down - 100 / Scal, mojiX, mojiY, mojisize, moji, "KANJI", Gasou, Thickness, col, OrgX, OrgY)
        moji = Trim(Str(Abs(x16 - x19) * Scal))
        mojiY = down - 100 / Scal + oft / Scal
        mojiX = (x16 + x19) / 2 - mojisize * Len(moji) / 2
        SnpoH(x16, down - oft / Scal, x19, down - oft / Scal, x16, down - 100 / Scal, mojiX, mojiY, mojisize, moji, "KANJI", Gasou, Thickness, col, OrgX, OrgY)
        ' Overall width of the outer profile, measured at the corners below the chamfers.
        moji = Trim(Str(Abs(x3 - x7) * Scal))
        mojiY = up + 200 / Scal + oft / Scal
        mojiX = (x3 + x7) / 2 - mojisize * Len(moji) / 2
        SnpoH(x3, y3 + oft / Scal, x7, y7 + oft / Scal, x3, up + 200 / Scal, mojiX, mojiY, mojisize, moji, "KANJI", Gasou, Thickness, col, OrgX, OrgY)
        moji = Trim(Str(Abs(y6 - y9) * Scal))
        mojiX = rgt + 200 / Scal - oft / Scal
        mojiY = (y6 + y9) / 2 - mojisize * Len(moji) / 2
        SnpoV(x6 + oft / Scal, y6, x9 + oft / Scal, y9, rgt + 200 / Scal, y6, mojiX, mojiY, mojisize, moji, "KANJI", Gasou, Thickness, col, OrgX, OrgY)
        moji = Trim(Str(Abs(x20 - x19) * Scal))
        mojiY = down - 200 / Scal + oft / Scal
        mojiX = (x20 + x19) / 2 - mojisize * Len(moji) / 2
        SnpoH(x20, y20 - oft / Scal, x19, y19 - oft / Scal, x20, down - 200 / Scal, mojiX, mojiY, mojisize, moji, "KANJI", Gasou, Thickness, col, OrgX, OrgY)
        moji = Trim(Str(Abs(y20 - y4) * Scal))
        mojiX = lft - 200 / Scal - oft / Scal
        mojiY = (y4 + y20) / 2 - mojisize * Len(moji) / 2
        SnpoV(x20 - oft / Scal, y20, x4 - oft / Scal, y4, lft - 200 / Scal, y20, mojiX, mojiY, mojisize, moji, "KANJI", Gasou, Thickness, col, OrgX, OrgY)

        layer0("D-STR")
        ' Number of circle rows, one for each 50 real units of base depth. For example, Hg*Scal =
        ' 300 gives 6; CInt rounds halves to even, so 125 gives 2; a result of 0 skips every fill
        ' loop.
        Kas = CInt(Hg * Scal / 50)
        For i = 1 To 3
            For j = 1 To Kas
                ' Three columns of circles with radius 25/Scal, placed from the bottom-left corner
                ' of the base; the centres are 25, 75 and 125 real units in and up from the corner
                ' in steps of 50.
                xx1 = h(4) + 25 * (i * 2 - 1) / Scal
                yy1 = k(4) + 25 * (2 * j - 1) / Scal
                Call en(xx1, yy1, 25 / Scal, col, OrgX, OrgY)
            Next
        Next

        aa = 60
        bb = 300
        For j = 1 To Kas
            ' A fourth column at 175 units is drawn only as 60°–300° arcs, which leaves out the
            ' circle's right-hand part.
            xx1 = h(4) + 175 / Scal
            yy1 = k(4) + 25 * (2 * j - 1) / Scal
            Call arc2(xx1, yy1, 25 / Scal, aa, bb, Gasou, Thickness, col, OrgX, OrgY)
        Next

        For i = 1 To 3
            For j = 1 To Kas
                ' The same fill mirrored from the bottom-right corner: the columns step left and
                ' the partial arcs run from 240° to 120°.
                xx1 = h(3) - 25 * (i * 2 - 1) / Scal
                yy1 = k(3) + 25 * (2 * j - 1) / Scal
                Call en(xx1, yy1, 25 / Scal, col, OrgX, OrgY)
            Next
        Next
        aa = 240
        bb = 120
        For j = 1 To Kas
            xx1 = h(3) - 175 / Scal
            yy1 = k(3) + 25 * (2 * j - 1) / Scal
            Call arc2(xx1, yy1, 25 / Scal, aa, bb, Gasou, Thickness, col, OrgX, OrgY)
        Next

        layer0("D-STR-HTXT")
        ' The leader starts three quarters of the way out on the right half of the bedding layer,
        ' at mid-depth. Its bend and tail offsets (20 and 7) are fixed drawing units and are not
        ' divided by Scal, unlike the other offsets.
        xx1 = 3 * x16 / 4
        yy1 = (y31 + y16) / 2
        xx2 = xx1 + 20
        yy2 = yy1 - 7
        xx3 = xx2 + 20
        yy3 = yy2
        Call Dlead1(xx1, yy1, xx2, yy2, xx3, yy3, Gasou, Thickness, col, OrgX, OrgY)
        Heights = 50 / Scal
        kaku = 0
        moji = "敷モルタル"
        Titles2(xx2, (yy2 + yy3) / 2, xx3, (yy2 + yy3) / 2, Heights, kaku, moji, "KANJI", OrgX, OrgY)

        ' The same leader layout for the base layer, with a 20-unit drop so it clears the first
        ' label.
        xx1 = 3 * x19 / 4
        yy1 = (y32 + y19) / 2
        xx2 = xx1 + 20
        yy2 = yy1 - 20
        xx3 = xx2 + 20
        yy3 = yy2
        Call Dlead1(xx1, yy1, xx2, yy2, xx3, yy3, Gasou, Thickness, col, OrgX, OrgY)
        Heights = 50 / Scal
        kaku = 0
        moji = "再生クラッシャラン"
        Titles2(xx2, (yy2 + yy3) / 2, xx3, (yy2 + yy3) / 2, Heights, kaku, moji, "KANJI", OrgX, OrgY)

    End Sub

End Class
