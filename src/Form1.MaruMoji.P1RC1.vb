' Draws a fixed cross-section sheet. P1RC1 sets the origin with org and outlines a base with a
' pipe of bore d1 and wall t1 sitting on it, above a rectangular lower block. It then adds
' dimensions through SnpoH/SnpoV, rows of bar circles in the block, leader notes and a quantity
' call. Sizes and drawing state (Scal, Gasou, Thickness, col, OrgX, OrgY) come from variables
' declared outside these methods, and P1RC1 stores corner points in others (x1, y1, x6…x20, y13,
' y14, lft, down) that its later steps read back. heikosunp1 and heikosunp2 chain segments at a
' fixed pitch, calling arrow1 for each head, and MaruMoji places a circle between two texts.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Public Class Form1
	Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' P1RC1 sets this to the pipe centre's x (0) and reads it back for the top dimensions and the
    ''' pipe leader; heikosunp1 and heikosunp2 use their own local or parameter x1 instead.
    ''' </summary>
    Dim x1 As Double

    ''' <summary>
    ''' Each Titles2 call gets a start point and a second point 10/Scal to its right, with height
    ''' and kaku passed through; Moji1 starts 30/Scal and Moji2 120/Scal right of x2.
    ''' </summary>
    Public Sub MaruMoji(ByVal x2 As Double, ByVal y2 As Double, ByVal r1 As Double, ByVal height As Integer, ByVal kaku As Double, ByVal Moji1 As String, ByVal Moji2 As String)

        '=====MEMO=====
        'x2,y2 Title 位置
        'r1    円弧半径
        'height  Title高さ
        'Kaku    Title角度
        'Moji1   ○の中の文字
        'Moji2   引出し先の文章

        '引き出し　スタート
        Titles2(x2 + 30 / Scal, y2 + 0 / Scal, x2 + 40 / Scal, y2 + 0 / Scal, height, kaku, Moji1, "KANJI", OrgX, OrgY)

        '丸　STR

        Dim xx1, yy1 As Double
        ' The circle's centre is one radius up and right of (x2, y2), so its lowest point is level
        ' with y2.
        yy1 = y2 + r1
        xx1 = x2 + r1
        en(xx1 - 0 / Scal, yy1, r1, col, OrgX, OrgY)

        '文字書き
        xx1 = x2
        Titles2(xx1 + 120 / Scal, y2, xx1 + 130 / Scal, y2, height, kaku, Moji2, "KANJI", OrgX, OrgY)


    End Sub

    ''' <summary>
    ''' Draws kai segments stepping along y by pitch*hoko, each with an arrow1 head at the new end
    ''' (xb, yb), then one plain closing segment; a negative hoko steps downward.
    ''' </summary>
    Public Sub heikosunp1(ByVal sx1 As Double, ByVal sy1 As Double, ByVal dst As Double, ByVal kyori As Double, ByVal pitch As Double, ByVal kai As Integer, ByVal hoko As Integer, ByVal Orgx As Double, ByVal Orgy As Double)

        Dim x1, y1 As Double
        Dim ar(10) As Double
        Dim ax(10) As Double

        x1 = sx1
        y1 = sy1
        Dim xb As Double
        Dim yb As Double
        xb = x1
        yb = y1
        Dim i As Integer
        ' Trace with sy1 = 0, pitch = 100, hoko = 1, kai = 3: pass 1 draws (0,0) to (0,0), pass 2
        ' draws 0 to 100, pass 3 draws 100 to 200, leaving y1 = 200 and yb = 300 for the closing
        ' line.
        For i = 1 To kai
            org(Orgx, Orgy)
            ar(1) = x1
            ax(1) = y1
            ar(2) = xb
            ax(2) = yb
            kakou11(ar, ax, 2, Gasou, Thickness, col, Orgx, Orgy)

            Dim d1, d2 As Double
            ' Head length is 50 sheet units, and the side offset is tan 15° (about 0.268) times
            ' that length.
            d1 = 50 / Scal
            d2 = d1 * Math.Tan(15 * Pi / 180)
            arrow1(xb, yb, x1, y1, hoko * d1, d2, Orgx, Orgy)
            x1 = xb
            y1 = yb
            yb = y1 + pitch * hoko
        Next i

        Dim xx2, yy2 As Double
        org(Orgx, Orgy)
        ' hori derives the end point xx2, yy2 from the last pair and hoko*dst; the closing segment
        ' to it gets no arrow head.
        hori(x1, y1, xb, yb, hoko * dst, xx2, yy2)
        ar(1) = x1
        ax(1) = y1
        ar(2) = xx2
        ax(2) = yy2
        kakou11(ar, ax, 2, Gasou, Thickness, col, Orgx, Orgy)

    End Sub

    ''' <summary>
    ''' Same chain as heikosunp1 but stepping along x by piti*hoko over kai + 1 passes, with each
    ''' head at the segment's start (x1, y1) rather than its new end.
    ''' </summary>
    Public Sub heikosunp2(ByVal x1 As Double, ByVal y1 As Double, ByVal dst As Double, ByVal kyori As Double, ByVal piti As Double, ByVal kai As Integer, ByVal hoko As Integer, ByVal Orgx As Double, ByVal Orgy As Double)

        Dim ar(10) As Double
        Dim ax(10) As Double
        Dim xx As Double
        Dim yy As Double
        Dim kx1 As Double
        Dim ky1 As Double

        Dim x1_old As Double
        x1_old = x1
        Dim y1_old As Double
        y1_old = y1
        Dim p15 As Double
        p15 = piti
        ' The 0.01*hoko nudge gives the first segment a nonzero length whose sign follows hoko, so
        ' the first pass has a direction to hand to arrow1.
        kx1 = x1 + 0.01 * hoko
        ky1 = y1
        Dim i As Integer
        ' Trace with x1 = 0, piti = 100, hoko = 1, kai = 2: the passes draw 0→0.01, 0.01→100.01
        ' and 100.01→200.01; hori then gets (200.01, y1)-(300.01, y1).
        For i = 1 To kai + 1
            org(Orgx, Orgy)
            ar(1) = x1
            ax(1) = y1
            ar(2) = kx1
            ax(2) = ky1
            kakou11(ar, ax, 2, Gasou, Thickness, col, Orgx, Orgy)

            Dim d1, d2 As Double
            d1 = 50 / Scal
            d2 = d1 * Math.Tan(15 * Pi / 180)
            arrow1(x1, y1, kx1, ky1, hoko * d1, d2, Orgx, Orgy)

            y1 = ky1
            x1 = kx1
            kx1 = kx1 + p15 * hoko
        Next i

        org(Orgx, Orgy)
        hori(x1, y1, kx1, ky1, hoko * dst, xx, yy)
        ar(1) = x1
        ax(1) = y1
        ar(2) = xx
        ax(2) = yy
        kakou11(ar, ax, 2, Gasou, Thickness, col, Orgx, Orgy)

        Dim w4 As Double
        Dim h4 As Double
        If xx > 0 Then
            If kx1 < xx Then
                w4 = xx
                h4 = yy
            Else
                w4 = kx1
                h4 = ky1
            End If
        Else
            If kx1 < xx Then
                w4 = kx1
                h4 = ky1
            Else
                w4 = xx
                h4 = yy
            End If
        End If

        x1 = x1_old
        y1 = y1_old

    End Sub

    ''' <summary>
    ''' Draws an open head as two strokes meeting at (x1, Y1): hori turns the point pair and dx into
    ''' x0, y0, virti offsets from it by +dy and -dy to give the two side points, and org is reset
    ''' before each stroke.
    ''' </summary>
    Public Sub arrow1(ByVal x1 As Double, ByVal Y1 As Double, ByVal x2 As Double, ByVal y2 As Double, ByVal dx As Double, ByVal dy As Double, ByVal OrgX As Double, ByVal OrgY As Double)

        Dim x0 As Double
        Dim y0 As Double
        Dim ar(20) As Double
        Dim ax(20) As Double
        Dim ay13 As Double
        Dim x13 As Double
        Dim x14 As Double
        Dim y14 As Double

        hori(x1, Y1, x2, y2, dx, x0, y0)
        virti(x0, y0, x2, y2, dy, x13, ay13)
        virti(x0, y0, x2, y2, -dy, x14, y14)

        org(OrgX, OrgY)
        ar(1) = x1
        ax(1) = Y1
        ar(2) = x13
        ax(2) = ay13
        kakou11(ar, ax, 2, Gasou, Thickness, col, OrgX, OrgY)

        org(OrgX, OrgY)
        ar(1) = x1
        ax(1) = Y1
        ar(2) = x14
        ax(2) = y14
        kakou11(ar, ax, 2, Gasou, Thickness, col, OrgX, OrgY)

    End Sub

    Sub P1RC1()

        ' It is set again before the lower block.
        org(105, 150)

        ' oft is the gap in sheet units between the outline and the dimension lines.
        mojisize = Mojis / Scal
        oft = 20

        'セットする線の定義
        Dim r1, h1 As Double
        Dim ar(30) As Double
        Dim ax(30) As Double
        Dim kar(10, 10) As Double

        ' r1 is the outer radius. The centre sits at y = h22 + h1, so the pipe top is at h11 − h44
        ' and the full height from the block bottom (−h44) is h11.
        r1 = d1 / 2 + t1
        h1 = h11 - r1 - h22 - h44
        Dim y As Double
        ' Half-width where the base top y = h22 cuts the outer circle; e.g. r1 = 0.35, h1 = 0.21
        ' gives y = 0.28. If |h1| > r1, Math.Sqrt returns NaN.
        y = Math.Sqrt(r1 ^ 2 - h1 ^ 2)

        layer0("D-STR")
        'D-form
        '下
        ar(1) = 0
        ' Left half of the base: out to -b11/2, up to h22, then in to the circle; its corners are
        ' kept for the dimensions and leaders.
        ax(1) = 0
        ar(2) = (-b11 / 2)
        ax(2) = 0
        x17 = ar(2)
        y17 = ax(2)
        ar(3) = ar(2)
        ax(3) = h22
        x15 = ar(3)
        y15 = ax(3)
        ar(4) = -(y)
        ax(4) = ax(3)
        x6 = ar(4)
        y6 = ax(4)
        kakou11(ar, ax, 4, Gasou, Thickness, col, OrgX, OrgY)

        ' Point 1 (0,0) is kept from the left half, so only points 2–4 are overwritten to mirror
        ' it.
        ar(2) = b11 / 2
        ax(2) = 0
        x16 = ar(2)
        y16 = ax(2)
        ar(3) = ar(2)
        ax(3) = h22
        x8 = ar(3)
        y8 = ax(3)
        ar(4) = y
        ax(4) = ax(3)
        x7 = ar(4)
        y7 = ax(4)
        kakou11(ar, ax, 4, Gasou, Thickness, col, OrgX, OrgY)

        '上
        ar(1) = 0
        ax(1) = h22 + h1
        x1 = ar(1)
        y1 = ax(1)
        r2 = d1 / 2 + t1
        en(ar(1), ax(1), r2, col, OrgX, OrgY)
        
        ' up is the top of the outer circle and y14 its bottom, one outer diameter lower; both end
        ' the left-side height dimensions.
        up = ax(1) + d1 / 2 + t1
        y13 = up
        y14 = y13 - (d1 + 2 * t1)
        ar(1) = 0
        ax(1) = h22 + h1
        r2 = d1 / 2
        en(ar(1), ax(1), r2, col, OrgX, OrgY)
        
        ' Two lines from where the circle meets the base top to the centre; the fixed text "90°"
        ' goes at their midpoint.
        ar(1) = x6
        ax(1) = y6
        ar(2) = x1
        ax(2) = y1
        ar(3) = x7
        ax(3) = y7

        kakou11(ar, ax, 3, Gasou, Thickness, col, OrgX, OrgY)

        Titles2((x6 + x7) / 2, y6, (x6 + x7) / 2 + 10, y6, mojisize, 0, "90°", "KANJI", OrgX, OrgY)


        '台形AB
        org(105, 150)
        ' Closed rectangle b22 wide from y = 0 down to -h44; ar(5) repeats ar(1). ar(3) and ar(4),
        ' the bottom corners, are read again by the bar loops, so ar must stay untouched until
        ' then.
        ar(1) = -(b22 / 2)
        ax(1) = 0

        ar(2) = ar(1) + b22
        ax(2) = ax(1)

        ar(3) = ar(2)
        ax(3) = ax(2) - h44
        x19 = ar(3)
        y19 = ax(3)

        ar(4) = ar(3) - b22
        ax(4) = ax(3)
        x20 = ar(4)
        y20 = ax(4)

        ar(5) = ar(1)
        ax(5) = ax(1)

        lft = ar(1)
        down = ax(3)
        rgt = ar(2)

        kakou11(ar, ax, 5, Gasou, Thickness, col, OrgX, OrgY)

        '下の文字
        layer0("D-STR-DIM")
        Dim ss As String
        Dim x9 As Double
        Dim y9 As Double
        ' Text is the measured length times Scal, trimmed because VB.Str puts a leading space
        ' before positive numbers; x9 moves it left by half its width, estimated as mojisize per
        ' character, to centre it.
        ss = VB.Trim(VB.Str(Math.Abs(x20 - x17) * Scal))
        y9 = down - 100 / Scal + oft / Scal
        x9 = (x20 + x17) / 2 - mojisize * VB.Len(ss) / 2
        ' The row 100 units below holds block edge to base edge, base width, and base edge to
        ' block edge; the whole block width goes a row lower at 200.
        SnpoH(x20, down - oft / Scal, x17, down - oft / Scal, x20, down - 100 / Scal, x9, y9, mojisize, ss, "KANJI", Gasou, Thickness, col, OrgX, OrgY)

        ss = VB.Trim(VB.Str(Math.Abs(x17 - x16) * Scal))
        y9 = down - 100 / Scal + oft / Scal
        x9 = (x17 + x16) / 2 - mojisize * VB.Len(ss) / 2
        SnpoH(x17, down - oft / Scal, x16, down - oft / Scal, x17, down - 100 / Scal, x9, y9, mojisize, ss, "KANJI", Gasou, Thickness, col, OrgX, OrgY)

        ss = VB.Trim(VB.Str(Math.Abs(x16 - x19) * Scal))
        y9 = down - 100 / Scal + oft / Scal
        x9 = (x16 + x19) / 2 - mojisize * VB.Len(ss) / 2
        SnpoH(x16, down - oft / Scal, x19, down - oft / Scal, x16, down - 100 / Scal, x9, y9, mojisize, ss, "KANJI", Gasou, Thickness, col, OrgX, OrgY)

        ss = VB.Trim(VB.Str(Math.Abs(x20 - x19) * Scal))
        y9 = down - 200 / Scal + oft / Scal
        x9 = (x20 + x19) / 2 - mojisize * VB.Len(ss) / 2
        SnpoH(x20, down - oft / Scal, x19, down - oft / Scal, x20, down - 200 / Scal, x9, y9, mojisize, ss, "KANJI", Gasou, Thickness, col, OrgX, OrgY)

        '左の文字
        ss = VB.Trim(VB.Str(Math.Abs(y20 - y17) * Scal))
        ' Left heights, staggered 100, 200 and 300 units out: block height, base height, y = 0 to
        ' the pipe's lowest point, and block bottom to pipe top.
        x9 = lft - 200 / Scal - oft / Scal
        y9 = (y20 + y17) / 2 - mojisize * VB.Len(ss) / 2
        SnpoV(lft - oft / Scal, y20, lft - oft / Scal, y17, lft - 200 / Scal, y20, x9, y9, mojisize, ss, "KANJI", Gasou, Thickness, col, OrgX, OrgY)

        ss = VB.Trim(VB.Str(Math.Abs(y17 - y15) * Scal))
        x9 = lft - 200 / Scal - oft / Scal
        y9 = (y17 + y15) / 2 - mojisize * VB.Len(ss) / 2
        SnpoV(lft - oft / Scal, y17, lft - oft / Scal, y15, lft - 200 / Scal, y17, x9, y9, mojisize, ss, "KANJI", Gasou, Thickness, col, OrgX, OrgY)

        ss = VB.Trim(VB.Str(Math.Abs(y17 - y14) * Scal))
        x9 = lft - 100 / Scal - oft / Scal
        y9 = (y17 + y14) / 2 - mojisize * VB.Len(ss) / 2
        SnpoV(lft - oft / Scal, y17, lft - oft / Scal, y14, lft - 100 / Scal, y17, x9, y9, mojisize, ss, "KANJI", Gasou, Thickness, col, OrgX, OrgY)

        ss = VB.Trim(VB.Str(Math.Abs(y20 - y13) * Scal))
        x9 = lft - 300 / Scal - oft / Scal
        y9 = (y20 + y13) / 2 - mojisize * VB.Len(ss) / 2
        SnpoV(lft - oft / Scal, y20, lft - oft / Scal, y13, lft - 300 / Scal, y20, x9, y9, mojisize, ss, "KANJI", Gasou, Thickness, col, OrgX, OrgY)

        '上の寸法
        x2 = x1 - (t1 + d1 / 2)
        ' Across the pipe at centre height: outer to inner left (t1), bore (d1), inner to outer
        ' right (t1).
        y2 = y1
        x3 = x2 + t1
        y3 = y2
        ss = VB.Trim(VB.Str(Math.Abs(x2 - x3) * Scal))
        y9 = y1 - 0 / Scal + oft / Scal
        x9 = (x2 + x3) / 2 - mojisize * VB.Len(ss) / 2
        SnpoH(x2, y2, x3, y3, x2, y2 - 0 / Scal, x9, y9, mojisize, ss, "KANJI", Gasou, Thickness, col, OrgX, OrgY)

        x4 = d1 / 2
        y4 = y1
        ss = VB.Trim(VB.Str(Math.Abs(x3 - x4) * Scal))
        y9 = y1 - 0 / Scal + oft / Scal
        x9 = (x3 + x4) / 2 - mojisize * VB.Len(ss) / 2
        SnpoH(x3, y3, x4, y4, x3, y3 - 0 / Scal, x9, y9, mojisize, ss, "KANJI", Gasou, Thickness, col, OrgX, OrgY)

        x5 = x4 + t1
        y5 = y4
        ss = VB.Trim(VB.Str(Math.Abs(x4 - x5) * Scal))
        y9 = y4 - 0 / Scal + oft / Scal
        x9 = (x4 + x5) / 2 - mojisize * VB.Len(ss) / 2
        SnpoH(x4, y4, x5, y5, x4, y5 - 0 / Scal, x9, y9, mojisize, ss, "KANJI", Gasou, Thickness, col, OrgX, OrgY)

        '平鉄筋
        layer0("D-STR")
        ' Rows of 50 units in the block height, e.g. h44·Scal = 300 gives 6 rows centred 25, 75 …
        ' 275 above the bottom.
        Kas = (h44 * Scal) / 50
        For i = 1 To 3
            For j = 1 To Kas
                ' Three columns of radius-25 circles from the bottom-left corner, centred 25, 75
                ' and 125 units in, so neighbours touch.
                xx1 = ar(4) + ((25 * (2 * i - 1))) / Scal
                yy1 = ax(4) + ((25 * (2 * j - 1))) / Scal
                en(xx1, yy1, 25 / Scal, col, OrgX, OrgY)
            Next j
        Next i

        Dim ar1, ar2 As Double

        ' The fourth column, 175 units in, uses arcs from 60 to 300 instead of full circles.
        ar1 = 60
        ar2 = 300
        For j = 1 To Kas
            xx1 = ar(4) + (175 / Scal)
            yy1 = ax(4) + ((25 * (2 * j - 1))) / Scal
            arc2(xx1, yy1, 25 / Scal, ar1, ar2, Gasou, Thickness, col, OrgX, OrgY)
        Next j

        For i = 1 To 3
            For j = 1 To Kas
                ' Mirror of the left group, measured inward from the bottom-right corner; its
                ' fourth column uses arcs from 240 to 120.
                xx1 = ar(3) - ((25 * (2 * i - 1))) / Scal
                yy1 = ax(3) + ((25 * (2 * j - 1))) / Scal
                en(xx1, yy1, 25 / Scal, col, OrgX, OrgY)
            Next j
        Next i
        ar1 = 240
        ar2 = 120
        For j = 1 To Kas
            xx1 = ar(3) - (175 / Scal)
            yy1 = ax(3) + ((25 * (2 * j - 1))) / Scal
            arc2(xx1, yy1, 25 / Scal, ar1, ar2, Gasou, Thickness, col, OrgX, OrgY)
        Next j

        '名称指示線
        layer0("D-STR-HTXT")

        '鉄筋
        xx1 = x1 + r1 / Math.Sqrt(2)
        ' Leader starts on the outer circle at 45°, rises 300 units diagonally, then runs 1000
        ' right; the pipe name with bore d1·Scal goes on it and the standard 100 units below.
        yy1 = y1 + r1 / Math.Sqrt(2)
        xx2 = xx1 + 300 / Scal / Math.Sqrt(2)
        yy2 = yy1 + 300 / Scal / Math.Sqrt(2)
        xx3 = xx2 + 1000 / Scal
        yy3 = yy2
        Dlead1(xx1, yy1, xx2, yy2, xx3, yy3, Gasou, Thickness, col, OrgX, OrgY)
        Heights = 60 / Scal
        kaku = 0
        Dim ss2 As String
        ss2 = "遠心力鉄筋ｺﾝｸﾘｰﾄ管φ" & VB.Trim(VB.Str((d1 * Scal)))
        Titles2(xx2, (yy2 + yy3) / 2, xx3, (yy2 + yy3) / 2, Heights, kaku, ss2, "KANJI", OrgX, OrgY)
        Heights = 60 / Scal
        kaku = 0
        ss2 = "JIS A 5303-1種"
        Titles2(xx2, (yy2 + yy3) / 2 - 100 / Scal, xx3, (yy2 + yy3) / 2 - 100 / Scal, Heights, kaku, ss2, "KANJI", OrgX, OrgY)

        'コンクリート
        xx1 = x8 * 3 / 4
        ' Starts inside the base at three quarters of its right half-width and half its height.
        yy1 = y8 / 2
        xx2 = xx1 + 300 / Scal / Math.Sqrt(2)
        yy2 = yy1 + 300 / Scal / Math.Sqrt(2)
        xx3 = xx2 + 600 / Scal
        yy3 = yy2
        Dlead1(xx1, yy1, xx2, yy2, xx3, yy3, Gasou, Thickness, col, OrgX, OrgY)
        Heights = 60 / Scal
        kaku = 0
        ss2 = "コンクリート"
        Titles2(xx2, (yy2 + yy3) / 2, xx3, (yy2 + yy3) / 2, Heights, kaku, ss2, "KANJI", OrgX, OrgY)

        '再生クラッシャーラン
        xx1 = x19 * 3 / 4
        ' Starts inside the block (y19 is -h44, so y19/2 is mid-height) and slopes downward.
        yy1 = y19 / 2
        xx2 = xx1 + 300 / Scal / Math.Sqrt(2)
        yy2 = yy1 - 300 / Scal / Math.Sqrt(2)
        xx3 = xx2 + 600 / Scal
        yy3 = yy2
        Dlead1(xx1, yy1, xx2, yy2, xx3, yy3, Gasou, Thickness, col, OrgX, OrgY)
        Heights = 60 / Scal
        kaku = 0
        ss2 = "再生クラッシャーラン"
        Titles2(xx2, (yy2 + yy3) / 2, xx3, (yy2 + yy3) / 2, Heights, kaku, ss2, "KANJI", OrgX, OrgY)

        '平鉄筋は図面上で数量がでます


        Suryo1(h44 * Scal, b22 * Scal, 0, Conc1, Waku1, Kansu1)

    End Sub


End Class
