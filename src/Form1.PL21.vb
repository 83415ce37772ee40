' Draws a scaled section drawing through a chain of drawing helpers. layer0 picks the layer for
' the calls after it, and each outline is built by filling the x and y point arrays and passing
' the first n points to kakou11. Real sizes are divided by Scal to get drawing units, and
' dimension texts multiply distances back by Scal. As outlines are drawn, corner coordinates are
' copied into variables declared outside this method (x1 to x13, y1 to y19, lft, rgt, up, down).
' The later dimension and leader calls read those variables, so the outlines must come first. The
' second figure, drawn after org(t_x, t_y), overwrites several of them, so it has to come last.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Public Class Form1
	Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' End terminates the whole application at once, not just this form.
    ''' </summary>
    Private Sub CommandButton3_Click()
        End
    End Sub

    Public Sub PL21()
        'afro0_8.mpd
        Dim x(), y() As Double
        Dim Kakudo1, Kakudo2, Zyura As Double
        Dim A(,) As Double
        Dim Moji As String, midasi, Hanni As Double
        Dim takasa1 As Double
        Dim t_x, t_y As Double

        ' Points are stored from index 1, and no outline here uses more than five, so 30 slots
        ' leave room.
        ReDim x(30)
        ReDim y(30)
        ReDim A(10, 10)

        Call org(90, 180)

        ' Text height in drawing units; the dimension code below uses it to centre each label on
        ' its span.
        mojisize = Mojis / Scal

        ' Gap between a dimension line and the outline, in real units; every use divides it by
        ' Scal.
        oft = 20

        Call layer0("D-STR")

        x(1) = 0
        y(1) = 0
        x1 = x(1)
        y1 = y(1)
        x(2) = x(1)
        ' First outline: up from the origin by h22 + 60/Scal, then right by 150/Scal. y11 and x13
        ' are derived from its corners only for the dimensions below.
        y(2) = (h22 + 60 / Scal)
        x2 = x(2)
        y2 = y(2)
        x(3) = x(2) + 150 / Scal
        y(3) = y(2)
        x3 = x(3)
        y3 = y(3)
        y11 = y(2) + h1
        x13 = x(3) + b33
        Call kakou11(x, y, 3, Gasou, Thickness, col, OrgX, OrgY)

        x(1) = 145 / Scal
        y(1) = h22
        x5 = x(1)
        y5 = y(1)
        x(2) = x(1)
        y(2) = y(1) + 10 / Scal
        x4 = x(2)
        y4 = y(2)
        ' Fifth point equals the first, so this outline closes into a strip 10/Scal high. t_x and
        ' t_y take its top-right corner plus 90 and 180, the same values passed to org at the
        ' start.
        x(3) = x(2) + b22 + 2 * b33 + 10 / Scal
        y(3) = y(2)
        t_x = x(3) + 90
        t_y = y(3) + 180
        x(4) = x(3)
        y(4) = y(3) - 10 / Scal
        x(5) = x(1)
        y(5) = y(1)
        Call kakou11(x, y, 5, Gasou, Thickness, col, OrgX, OrgY)

        x(1) = b22 + 2 * b33 + 150 / Scal
        y(1) = h22 + 60 / Scal
        x6 = x(1)
        y6 = y(1)
        ' y(2) is set to t1 itself, not y(1) + t1, so this corner sits at height t1 from the base
        ' and the next point drops by t1 to height 0.
        x(2) = x(1) + b1
        y(2) = t1
        x7 = x(2)
        y7 = y(2)
        x(3) = x(2)
        y(3) = y(2) - t1
        x8 = x(3)
        y8 = y(3)
        x(4) = x(3) - b11
        y(4) = y(3)
        x12 = (x(1) - b33)
        Call kakou11(x, y, 4, Gasou, Thickness, col, OrgX, OrgY)


        'I-matuu
        Call layer0("D-STR-TXT")

        ' Slope of the edge from corner 6 to corner 7; x7 - x6 equals b1, so b1 must be nonzero.
        ' takasa1 is that line's intercept, so yy1 and yy2 lie one unit above it. Example: x6=10,
        ' x7=30 gives xx1=15 and xx2=20.
        Zyura = (y7 - y6) / (x7 - x6)
        xx1 = 3 / 8 * (x6 + x7)
        xx2 = 1 / 2 * (x6 + x7)
        takasa1 = y6 - Zyura * x6
        yy1 = Zyura * xx1 + takasa1 + 1
        yy2 = Zyura * xx2 + takasa1 + 1

        xx1 = xx1
        yy1 = yy1
        xx2 = xx2
        yy2 = yy2
        ' xx3 equals xx2, so the leader's last segment has zero length and ends at the slope text.
        xx3 = xx2
        yy3 = yy2

        Call Dlead1(xx1, yy1, xx2, yy2, xx3, yy3, Gasou, Thickness, col, OrgX, OrgY)

        Heights = 40 / Scal
        kaku = 0
        Moji = "6%"
        Call Titles2((xx1 + xx2) / 2, (yy2 + yy3) / 2, xx1 + 10, (yy2 + yy3) / 2, Heights, kaku, Moji, "KANJI", OrgX, OrgY)


        Call layer0("D-STR")

        x(1) = -50 / Scal
        y(1) = 0
        lft = x(1)
        x(2) = x(1) + b44
        y(2) = y(1)
        rgt = x(2)
        x(3) = x(2)
        y(3) = y(2) - 100 / Scal
        x10 = x(3)
        y10 = y(3)
        x(4) = x(3) - b44
        y(4) = y(3)
        x9 = x(4)
        y9 = y(4)

        ' down and up bound this strip; the bottom and top dimension rows are offset from them.
        down = y(4)
        up = y(4) + h33

        x(5) = x(1)
        y(5) = y(1)
        Call kakou11(x, y, 5, Gasou, Thickness, col, OrgX, OrgY)
        '左手摺り
        Kas = 2
        ' Three columns by Kas rows of centres 50/Scal apart, starting 25/Scal in from the
        ' bottom-left corner. With Scal=1 the centres are at x offsets 25, 75 and 125 and y
        ' offsets 25 and 75, each with radius 25.
        For i = 1 To 3
            For j = 1 To Kas
                xx1 = x(4) + (25 * (2 * i - 1)) / Scal
                yy1 = y(4) + (25 * (2 * j - 1)) / Scal
                Call en(xx1, yy1, 25 / Scal, COl, OrgX, OrgY)
            Next j
        Next i
        ' A partial circle from 60 to 300 degrees at offset 175, one per row, closes the left
        ' group.
        Kakudo1 = 60
        Kakudo2 = 300
        For j = 1 To Kas
            xx1 = x(4) + 175 / Scal
            yy1 = y(4) + (25 * (2 * j - 1)) / Scal
            Call arc2(xx1, yy1, 25 / Scal, Kakudo1, Kakudo2, Gasou, Thickness, col, OrgX, OrgY)
        Next j


        '右手摺り
        For i = 1 To 3
            ' Mirror of the left group, measured leftwards from the bottom-right corner x(3); the
            ' 240 to 120 arc faces the other way.
            For j = 1 To Kas
                xx1 = x(3) - (25 * (2 * i - 1)) / Scal
                yy1 = y(3) + (25 * (2 * j - 1)) / Scal
                Call en(xx1, yy1, 25 / Scal, COl, OrgX, OrgY)
            Next j
        Next i
        Kakudo1 = 240
        Kakudo2 = 120
        For j = 1 To Kas
            xx1 = x(3) - 175 / Scal
            yy1 = y(3) + (25 * (2 * j - 1)) / Scal
            Call arc2(xx1, yy1, 25 / Scal, Kakudo1, Kakudo2, Gasou, Thickness, col, OrgX, OrgY)
        Next j

        '寸法
        Call layer0("D-STR-DIM")

        ' Vertical distance converted back to real units and rounded. Str puts a leading space
        ' before a positive number, which Trim removes. Example: a drawing gap of 2 with Scal=50
        ' gives "100".
        Moji = VB.Trim(Str(System.Math.Abs(System.Math.Round((y4 - y2) * Scal, 0))))

        ' Vertical chains are stacked at 100, 200 and 300 real units left of lft, so spans that
        ' overlap do not share a line.
        midasi = lft - 100 / Scal - oft / Scal
        ' Starts the text half its length below the midpoint so the label is centred. Example:
        ' "100" with mojisize 2 starts 3 units below.
        Hanni = (y4 + y2) / 2 - mojisize * Len(Moji) / 2

        ' For SnpoV, midasi is the text's x and Hanni its y; SnpoH below takes them in the
        ' opposite order.
        Call SnpoV(lft - oft / Scal, y4, lft - oft / Scal, y2, lft - 100 / Scal, y4, midasi, Hanni, mojisize, Moji, "KANJI", Gasou, Thickness, col, OrgX, OrgY)

        Moji = VB.Trim(Str(System.Math.Abs(System.Math.Round((y2 - y11) * Scal, 0))))

        midasi = lft - 100 / Scal - oft / Scal
        Hanni = (y2 + y11) / 2 - mojisize * Len(Moji) / 2

        Call SnpoV(lft - oft / Scal, y2, lft - oft / Scal, y11, lft - 100 / Scal, y2, midasi, Hanni, mojisize, Moji, "KANJI", Gasou, Thickness, col, OrgX, OrgY)

        Moji = VB.Trim(Str(System.Math.Abs(System.Math.Round((y12 - y9) * Scal, 0))))

        midasi = lft - 200 / Scal - oft / Scal
        Hanni = (y12 + y9) / 2 - mojisize * Len(Moji) / 2

        Call SnpoV(lft - oft / Scal, y12, lft - oft / Scal, y9, lft - 200 / Scal, y12, midasi, Hanni, mojisize, Moji, "KANJI", Gasou, Thickness, col, OrgX, OrgY)

        Moji = VB.Trim(Str(System.Math.Abs(System.Math.Round((y1 - y5) * Scal, 0))))

        midasi = lft - 200 / Scal - oft / Scal
        Hanni = (y1 + y5) / 2 - mojisize * Len(Moji) / 2

        Call SnpoV(lft - oft / Scal, y1, lft - oft / Scal, y5, lft - 200 / Scal, y1, midasi, Hanni, mojisize, Moji, "KANJI", Gasou, Thickness, col, OrgX, OrgY)

        Moji = VB.Trim(Str(System.Math.Abs(System.Math.Round((y5 - y4) * Scal, 0))))

        midasi = lft - 200 / Scal - oft / Scal
        Hanni = (y5 + y4) / 2 - mojisize * Len(Moji) / 2

        Call SnpoV(lft - oft / Scal, y5, lft - oft / Scal, y4, lft - 200 / Scal, y5, midasi, Hanni, mojisize, Moji, "KANJI", Gasou, Thickness, col, OrgX, OrgY)


        Moji = VB.Trim(Str(System.Math.Abs(System.Math.Round((y4 - y11) * Scal, 0))))

        midasi = lft - 200 / Scal - oft / Scal
        Hanni = (y4 + y11) / 2 - mojisize * Len(Moji) / 2

        Call SnpoV(lft - oft / Scal, y4, lft - oft / Scal, y11, lft - 200 / Scal, y4, midasi, Hanni, mojisize, Moji, "KANJI", Gasou, Thickness, col, OrgX, OrgY)

        Moji = VB.Trim(Str(System.Math.Abs(System.Math.Round((y12 - y11) * Scal, 0))))

        midasi = lft - 300 / Scal - oft / Scal
        Hanni = (y12 + y11) / 2 - mojisize * Len(Moji) / 2

        Call SnpoV(lft - oft / Scal, y12, lft - oft / Scal, y11, lft - 300 / Scal, y12, midasi, Hanni, mojisize, Moji, "KANJI", Gasou, Thickness, col, OrgX, OrgY)


        '上の寸法
        Moji = VB.Trim(Str(System.Math.Abs(x2 - x3) * Scal))

        midasi = up + 100 / Scal + oft / Scal
        Hanni = (x2 + x3) / 2 - mojisize * Len(Moji) / 2

        Call SnpoH(x2, up + oft / Scal, x3, up + oft / Scal, x2, up + 100 / Scal, Hanni, midasi, mojisize, Moji, "KANJI", Gasou, Thickness, col, OrgX, OrgY)

        Moji = VB.Trim(Str(System.Math.Abs(x3 - x13) * Scal))

        midasi = up + 100 / Scal + oft / Scal
        Hanni = (x13 + x3) / 2 - mojisize * Len(Moji) / 2

        Call SnpoH(x3, up + oft / Scal, x13, up + oft / Scal, x3, up + 100 / Scal, Hanni, midasi, mojisize, Moji, "KANJI", Gasou, Thickness, col, OrgX, OrgY)


        Moji = VB.Trim(Str(System.Math.Abs(x13 - x12) * Scal))

        midasi = up + 100 / Scal + oft / Scal
        Hanni = (x12 + x13) / 2 - mojisize * Len(Moji) / 2

        Call SnpoH(x13, up + oft / Scal, x12, up + oft / Scal, x13, up + 100 / Scal, Hanni, midasi, mojisize, Moji, "KANJI", Gasou, Thickness, col, OrgX, OrgY)


        Moji = VB.Trim(Str(System.Math.Abs(x12 - x6) * Scal))

        midasi = up + 100 / Scal + oft / Scal
        Hanni = (x6 + x12) / 2 - mojisize * Len(Moji) / 2

        Call SnpoH(x12, up + oft / Scal, x6, up + oft / Scal, x12, up + 100 / Scal, Hanni, midasi, mojisize, Moji, "KANJI", Gasou, Thickness, col, OrgX, OrgY)


        ' This span's text is the fixed string, whatever the actual width of x6 to x7.
        Moji = "B=500"

        midasi = up + 100 / Scal + oft / Scal
        Hanni = (x6 + x7) / 2 - mojisize * Len(Moji) / 2

        Call SnpoH(x6, up + oft / Scal, x7, up + oft / Scal, x6, up + 100 / Scal, Hanni, midasi, mojisize, Moji, "KANJI", Gasou, Thickness, col, OrgX, OrgY)


        Moji = VB.Trim(Str(System.Math.Abs(x2 - x7) * Scal))

        midasi = up + 200 / Scal + oft / Scal
        ' x8 equals x7 (same x, one t1 lower), so centring on x2 and x8 matches the x2 to x7 span.
        Hanni = (x2 + x8) / 2 - mojisize * Len(Moji) / 2

        Call SnpoH(x2, up + oft / Scal, x7, up + oft / Scal, x2, up + 200 / Scal, Hanni, midasi, mojisize, Moji, "KANJI", Gasou, Thickness, col, OrgX, OrgY)

        Moji = VB.Trim(Str(System.Math.Abs(System.Math.Round((y8 - y7) * Scal, 0))))

        ' The only dimension on the right side: it measures the drop t1 between corners 7 and 8,
        ' outside rgt.
        midasi = rgt + 100 / Scal - oft / Scal
        Hanni = (y8 + y7) / 2 - mojisize * Len(Moji) / 2

        Call SnpoV(rgt + oft / Scal, y8, rgt + oft / Scal, y7, rgt + 100 / Scal, y8, midasi, Hanni, mojisize, Moji, "KANJI", Gasou, Thickness, col, OrgX, OrgY)


        '下の寸法
        Moji = VB.Trim(Str(System.Math.Abs(x9 - x1) * Scal))

        ' Bottom row sits 100 real units below down, with the overall width from x9 to x10 one
        ' tier further at 200.
        midasi = down - 100 / Scal + oft / Scal
        Hanni = (x9 + x1) / 2 - mojisize * Len(Moji) / 2

        Call SnpoH(x9, down - oft / Scal, x1, down - oft / Scal, x9, down - 100 / Scal, Hanni, midasi, mojisize, Moji, "KANJI", Gasou, Thickness, col, OrgX, OrgY)


        Moji = VB.Trim(Str(System.Math.Abs(x1 - x8) * Scal))

        midasi = down - 100 / Scal + oft / Scal
        Hanni = (x1 + x8) / 2 - mojisize * Len(Moji) / 2

        Call SnpoH(x1, down - oft / Scal, x8, down - oft / Scal, x1, down - 100 / Scal, Hanni, midasi, mojisize, Moji, "KANJI", Gasou, Thickness, col, OrgX, OrgY)

        Moji = VB.Trim(Str(System.Math.Abs(x8 - x10) * Scal))

        midasi = down - 100 / Scal + oft / Scal
        Hanni = (x8 + x10) / 2 - mojisize * Len(Moji) / 2

        Call SnpoH(x8, down - oft / Scal, x10, down - oft / Scal, x8, down - 100 / Scal, Hanni, midasi, mojisize, Moji, "KANJI", Gasou, Thickness, col, OrgX, OrgY)


        Moji = VB.Trim(Str(System.Math.Abs(x9 - x10) * Scal))

        midasi = down - 200 / Scal + oft / Scal
        Hanni = (x9 + x10) / 2 - mojisize * Len(Moji) / 2

        Call SnpoH(x9, down - oft / Scal, x10, down - oft / Scal, x9, down - 200 / Scal, Hanni, midasi, mojisize, Moji, "KANJI", Gasou, Thickness, col, OrgX, OrgY)
        '引き出し線
        Call layer0("D-STR-HTXT")

        ' Leader starts midway across the first outline's top. It rises 500/Scal at 45 degrees
        ' (500/Scal/√2 on each axis; with Scal=50 about 7.07 each) and then runs 700/Scal left to
        ' the text.
        xx1 = (x3 + x6) / 2
        yy1 = (y3 + y11) / 2

        xx2 = xx1 - 500 / Scal / Math.Sqrt(2)
        yy2 = yy1 + 500 / Scal / Math.Sqrt(2)
        xx3 = xx2 - 700 / Scal
        yy3 = yy2

        Call Dlead1(xx1, yy1, xx2, yy2, xx3, yy3, Gasou, Thickness, col, OrgX, OrgY)

        Heights = 60 / Scal
        kaku = 0
        Moji = namae
        Call Titles2(xx3, (yy2 + yy3) / 2, xx3 + 10, (yy2 + yy3) / 2, Heights, kaku, Moji, "KANJI", OrgX, OrgY)

        kaku = 0
        Moji = Names
        ' The second text line is placed 4 drawing units below the first, a fixed offset that Scal
        ' does not change.
        Call Titles2(xx3, (yy2 + yy3) / 2 - 4, xx3 + 10, (yy2 + yy3) / 2 - 4, Heights, kaku, Moji, "KANJI", OrgX, OrgY)

        xx1 = (x5 + x6) / 2
        yy1 = (y4 + y5) / 2

        xx2 = xx1 - 550 / Scal / Math.Sqrt(2)
        yy2 = yy1 - 550 / Scal / Math.Sqrt(2)
        xx3 = xx2 - 500 / Scal
        yy3 = yy2

        Call Dlead1(xx1, yy1, xx2, yy2, xx3, yy3, Gasou, Thickness, col, OrgX, OrgY)

        Heights = 60 / Scal
        kaku = 0

        Moji = "敷モルタル"
        Call Titles2(xx3, (yy2 + yy3) / 2, xx3 + 10, (yy2 + yy3) / 2, Heights, kaku, Moji, "KANJI", OrgX, OrgY)

        kaku = 0
        Moji = "t=100"
        Call Titles2(xx3, (yy2 + yy3) / 2 - 4, xx3 + 10, (yy2 + yy3) / 2 - 4, Heights, kaku, Moji, "KANJI", OrgX, OrgY)

        ' Seven eighths of the sum of the strip's corner x values. Example: x9=-1 and x10=9 give
        ' xx1=7.
        xx1 = 7 * (x9 + x10) / 8
        yy1 = (y8 + y10) / 2

        xx2 = xx1 + 400 / Scal / Math.Sqrt(2)
        yy2 = yy1 - 400 / Scal / Math.Sqrt(2)
        xx3 = xx2 + 700 / Scal
        yy3 = yy2

        Call Dlead1(xx1, yy1, xx2, yy2, xx3, yy3, Gasou, Thickness, col, OrgX, OrgY)

        Heights = 60 / Scal
        kaku = 0

        Moji = "再生クラッシャーラン"
        ' Unlike the other labels, this text is positioned from xx2 to xx3, the horizontal tail of
        ' its leader.
        Call Titles2(xx2, (yy2 + yy3) / 2, xx3, (yy2 + yy3) / 2, Heights, kaku, Moji, "KANJI", OrgX, OrgY)

        ' Moves the origin for the second figure; its kakou11 calls pass t_x and t_y in place of
        ' OrgX and OrgY.
        Call org(t_x, t_y)

        Call layer0("D-STR")

        ' Syur3 values 1 to 3 draw a profile whose top corners are rounded with radius r2 and
        ' whose sides slope inwards by (b2 - a2)/2. Any other value draws a vertical left side, a
        ' top of length a2 and a single rounded corner.
        If Syur3 = 1 Or Syur3 = 2 Or Syur3 = 3 Then
            x(1) = 0
            y(1) = 0
            x(2) = (-b2 / Scal)
            y(2) = y(1)
            x11 = x(2)
            x(3) = x(2) + (b2 - a2) / 2 / Scal
            y(3) = y(2) + (h2 - r2) / Scal
            x10 = x(3)
            Call kakou11(x, y, 3, Gasou, Thickness, col, t_x, t_y)

            ' x3 and y3 become the centre of the 90 to 180 degree corner arc, r2/Scal in from
            ' where the sloped side ends. This overwrites the x3 and y3 used by the first figure.
            x(1) = (x(3)) + r2 / Scal
            y(1) = h2 / Scal
            x3 = x(1)
            y3 = y(1) - r2 / Scal
            Me.Top = y3
            x(2) = -(b2 - a2) / 2 / Scal - r2 / Scal
            y(2) = y(1)
            x4 = x(2)
            ' Centre of the second corner arc (0 to 90 degrees), r2/Scal below the top line's left
            ' end.
            y4 = y(2) - r2 / Scal
            y19 = y(2)
            up = y(2)
            Call kakou11(x, y, 2, Gasou, Thickness, col, t_x, t_y)

            x(1) = (-(b2 - a2) / 2) / Scal
            y(1) = h2 / Scal - r2 / Scal
            x12 = x(1)

            x(2) = 0
            y(2) = 0
            x13 = x(2)
            Call kakou11(x, y, 2, Gasou, Thickness, col, t_x, t_y)

            Kakudo1 = 90
            Kakudo2 = 180
            Call arc2(x3, y3, r2 / Scal, Kakudo1, Kakudo2, Gasou, Thickness, col, OrgX, OrgY)

            Kakudo1 = 0
            Kakudo2 = 90

            Call arc2(x4, y4, r2 / Scal, Kakudo1, Kakudo2, Gasou, Thickness, col, OrgX, OrgY)

        Else
            x(1) = 0
            y(1) = 0
            x12 = x(1)
            x(2) = (-b2 / Scal)
            y(2) = y(1)
            x(3) = x(2)
            y(3) = y(2) + (h2 / Scal)
            x10 = x(3)
            up = y(3)
            ' Top edge stops r2/Scal short of a2, so that the arc below turns the corner down into
            ' the line back to the origin.
            x(4) = x(3) + a2 / Scal - r2 / Scal
            y(4) = y(3)
            y19 = y(4)
            Call kakou11(x, y, 4, Gasou, Thickness, col, t_x, t_y)

            x(1) = x(4) + r2 / Scal
            y(1) = y(4) - r2 / Scal
            x(2) = 0
            y(2) = 0
            Call kakou11(x, y, 2, Gasou, Thickness, col, t_x, t_y)

            x(1) = x(4)
            y(1) = y(4) - r2 / Scal
            x11 = x(1)

            Kakudo1 = 0
            Kakudo2 = 90
            Call arc2(x(1), y(1), r2 / Scal, Kakudo1, Kakudo2, Gasou, Thickness, col, OrgX, OrgY)
        End If

    End Sub
End Class
