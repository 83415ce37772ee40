' Sets up the form's drop-down list and starting state on load, and draws one cross-section sheet
' in BOX1. BOX1 builds each outline by filling the local x and y point arrays and passing them,
' with a point count, to kakou11. It also copies chosen corners into numbered variables kept
' outside the method, and later reads them back to place dimension chains, circle marks, leader
' notes and extra outlines. Block order matters: later steps read corners and the lft, up and down
' extents left by earlier blocks. Lengths are divided by Scal to become drawing units and
' multiplied by Scal again for dimension labels.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The ditch array is filled from index 1 and added in that order, so ComboBox1 item index k
    ''' holds ditch(k+1).
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' *** コンボボックス　アイテムの設定 ***
        ditch(1) = "PU1"
        ditch(2) = "PU2"
        ditch(3) = "PU3"
        ditch(4) = "DoA"
        ditch(5) = "DoB"
        ditch(6) = "U"
        ditch(7) = "P1RC"
        ditch(8) = "P1PC"
        ditch(9) = "P2RC"
        ditch(10) = "P2PC"
        ditch(11) = "P3"
        ditch(12) = "P4"
        ditch(13) = "cbox"
        ditch(14) = "PL1"
        ditch(15) = "PL2"

        For n As Integer = 1 To 15
            ComboBox1.Items.Add(ditch(n))
        Next

        ' *** pi(円周率) 初期設定 ***
        Pi = 4 * Math.Atan(1)

        GroupBox1.Visible = False
        GroupBox2.Visible = False
        GroupBox3.Visible = False
        Label8.Visible = False
        ComboBox3.Visible = False

        ' Syur and Syur2 both start at 1 each time the form loads.
        Syur = 1
        Syur2 = 1
    End Sub

    ' *** 暗渠基本 ***
    Sub BOX1()
        ' Point arrays are reused by every outline: each block overwrites entries from index 1 and
        ' passes a count, so only the first n points of that block are used.
        Dim alp, bet As Double
        Dim LL(10, 10) As Double
        Dim Sn1 As String
        Dim Chx, Chy As Double
        '---------------------------------------------------------------
        Dim x(30) As Double
        Dim y(30) As Double

        '--------------------------------------------------------
        ' *** 流方向断面図
        '--------------------------------------------------------
        '組み立てと現場貼り付け
        org(50 + 25 + 30, 105 + 45)

        ' Text size is converted the same way as lengths. For example, Mojis 3 with Scal 100 gives
        ' 0.03 drawing units. oft is a millimetre offset that is also divided by Scal wherever it
        ' is used.
        mojisize = Mojis / Scal               '文字大きさ
        oft = 20 'mm                       'はね出し

        'レイヤー 変更()
        layer0("D-STR")


        ' Closed rectangle b11 wide and h11 high, centred on x = 0 and rising from y = 0; point 5
        ' repeats point 1 to close it. Its corners set y1, x1, y2, x2 and up for the top
        ' dimensions, and set a first lft and rgt.
        x(1) = -b11 / 2
        y(1) = 0
        y1 = y(1)
        x(2) = x(1)
        y(2) = h11
        x1 = x(2)
        y2 = y(2)
        lft = x(2)
        x(3) = x(2) + b11
        y(3) = y(2)
        x2 = x(3)
        up = y(3)
        rgt = x(3)
        x(4) = x(3)
        y(4) = y(3) - h11
        x(5) = x(1)
        y(5) = y(4)
        kakou11(x, y, 5, Gasou, Thickness, col, OrgX, OrgY)

        '------------------------------------------------
        org(50 + 25 + 30, 105 + 45)
        'アスファルト舗装
        x(1) = -b1 / 2 + cc
        ' Rectangle b1 by h1 starting at height t22, with every corner cut by cc. With b1 = 2, h1
        ' = 1, cc = 0.1 and t22 = 0.2, the outline runs (-0.9,0.2), (-1,0.3), (-1,1.1),
        ' (-0.9,1.2), (0.9,1.2), (1,1.1), (1,0.3), (0.9,0.2) and back to the start.
        y(1) = t22
        x10 = x(1)
        y10 = y(1)
        x(2) = x(1) - cc
        y(2) = y(1) + cc
        x9 = x(2)
        y9 = y(2)
        x(3) = x(2)
        y(3) = t22 + h1 - cc
        x8 = x(3)
        y8 = y(3)
        x(4) = x(3) + cc
        y(4) = y(3) + cc
        x7 = x(4)
        y7 = y(4)
        x(5) = b1 / 2 - cc
        y(5) = y(4)
        x6 = x(5)
        y6 = y(5)
        x(6) = x(5) + cc
        y(6) = y(5) - cc
        x5 = x(6)
        y5 = y(6)
        x(7) = x(6)
        y(7) = t22 + cc
        x(8) = x(7) - cc
        y(8) = y(7) - cc
        x(9) = x(1)
        y(9) = y(1)

        kakou11(x, y, 9, Gasou, Thickness, col, OrgX, OrgY)

        'U型部(躯体)
        x(1) = -b11 / 2
        ' Layer Hmort deep below y = 0, the same width b11 as the first rectangle. x15/y15 is its
        ' top-left corner, x16/y16 its bottom-right and x17/y17 its bottom-left.
        y(1) = 0
        x15 = x(1)
        y15 = y(1)
        x(2) = x(1) + b11
        y(2) = y(1)
        x(3) = x(2)
        y(3) = y(2) - Hmort
        x16 = x(3)
        y16 = y(3)
        x(4) = x(3) - b11
        y(4) = y(3)
        x17 = x(4)
        y17 = y(4)
        x(5) = x(4)
        y(5) = y(4) + Hmort
        kakou11(x, y, 5, Gasou, Thickness, col, OrgX, OrgY)

        '------------------------------------------------------------------------------
        '製品本体
        org(50 + 25 + 30, 105 + 45)

        '製品本体
        x(1) = -Bc
        ' Block 2·Bc wide hanging Hc below the underside of the Hmort layer. x28/y28 is its
        ' top-left corner and x30/y30 its bottom-left.
        y(1) = 0 - Hmort
        x28 = x(1)
        y28 = y(1)
        x(2) = x(1) + 2 * Bc
        y(2) = y(1)
        x(3) = x(2)
        y(3) = y(2) - Hc
        x29 = x(3)
        y29 = y(3)
        x(4) = x(3) - 2 * Bc
        y(4) = y(3)
        x30 = x(4)
        y30 = y(4)
        x(5) = x(4)
        y(5) = y(4) + Hc
        kakou11(x, y, 5, Gasou, Thickness, col, OrgX, OrgY)

        '------------------------------------------------------------------------------
        '基礎コンクリート
        org(50 + 25 + 30, 105 + 45)

        ' Base 2·Bg wide and Hg deep, with its top KisoConH/Scal below the Hmort layer. This
        ' resets lft to -Bg, so every later vertical chain is drawn left of this base and not left
        ' of the first rectangle. down becomes its bottom.
        x(1) = -Bg
        y(1) = 0 - Hmort - KisoConH / Scal
        x18 = x(1)
        y18 = y(1)
        lft = x(1)
        x(2) = x(1) + 2 * Bg
        y(2) = y(1)
        x(3) = x(2)
        y(3) = y(2) - Hg
        x19 = x(3)
        y19 = y(3)
        rgt = x(3)
        x(4) = x(3) - 2 * Bg
        y(4) = y(3)
        x20 = x(4)
        y20 = y(4)
        down = y(4)
        x(5) = x(4)
        y(5) = y(4) + Hg
        kakou11(x, y, 5, Gasou, Thickness, col, OrgX, OrgY)

        '------------------------------------------------------
        ' *** 図面の寸法 ***
        '------------------------------------------------------
        'レイヤー変更
        layer0("D-STR-DIM")
        ' Each dimension label is the absolute difference times Scal. Str puts a leading space
        ' before positive numbers, which Trim removes. Chy centres the text on the span: for the
        ' label "150" with mojisize 2, it starts 3 units below the midpoint. The inner chain uses
        ' an offset of 100/Scal and the total uses 200/Scal.
        Sn1 = Trim(Str(Math.Abs(y1 - y10) * Scal))
        Chx = lft - 100 / Scal - oft / Scal
        Chy = (y1 + y10) / 2 - mojisize * Len(Sn1) / 2
        SnpoV(lft - oft / Scal, y1, lft - oft / Scal, y10, lft - 100 / Scal, y1,
            Chx, Chy, mojisize, Sn1, "KANJI", Gasou, Thickness, col, OrgX, OrgY)

        Sn1 = Trim(Str(Math.Abs(y10 - y7) * Scal))
        Chx = lft - 100 / Scal - oft / Scal
        Chy = (y10 + y7) / 2 - mojisize * Len(Sn1) / 2
        SnpoV(lft - oft / Scal, y10, lft - oft / Scal, y7, lft - 100 / Scal, y10,
            Chx, Chy, mojisize, Sn1, "KANJI", Gasou, Thickness, col, OrgX, OrgY)

        Sn1 = Trim(Str(Math.Abs(y7 - y2) * Scal))
        Chx = lft - 100 / Scal - oft / Scal
        Chy = (y7 + y2) / 2 - mojisize * Len(Sn1) / 2
        SnpoV(lft - oft / Scal, y7, lft - oft / Scal, y2, lft - 100 / Scal, y7,
            Chx, Chy, mojisize, Sn1, "KANJI", Gasou, Thickness, col, OrgX, OrgY)

        Sn1 = Trim(Str(Math.Abs(y1 - y2) * Scal))
        ' Overall height from y1 to y2 goes on the outer 200/Scal line, outside the three-part
        ' chain above it.
        Chx = lft - 200 / Scal - oft / Scal
        Chy = (y1 + y2) / 2 - mojisize * Len(Sn1) / 2
        SnpoV(lft - oft / Scal, y1, lft - oft / Scal, y2, lft - 200 / Scal, y1,
            Chx, Chy, mojisize, Sn1, "KANJI", Gasou, Thickness, col, OrgX, OrgY)

        ' Top chain across the width at the fixed height up (h11): the rectangle edge to the cut
        ' edge, the cut width b1, the cut edge to the other rectangle edge, then the full b11
        ' further out.
        Sn1 = Trim(Str(Math.Abs(x1 - x8) * Scal))
        Chy = up + 100 / Scal + oft / Scal
        Chx = (x1 + x8) / 2 - mojisize * Len(Sn1) / 2
        SnpoH(x1, up + oft / Scal, x8, up + oft / Scal, x1, up + 100 / Scal,
            Chx, Chy, mojisize, Sn1, "KANJI", Gasou, Thickness, col, OrgX, OrgY)

        Sn1 = Trim(Str(Math.Abs(x8 - x5) * Scal))
        Chy = up + 100 / Scal + oft / Scal
        Chx = (x8 + x5) / 2 - mojisize * Len(Sn1) / 2
        SnpoH(x8, up + oft / Scal, x5, up + oft / Scal, x8, up + 100 / Scal,
            Chx, Chy, mojisize, Sn1, "KANJI", Gasou, Thickness, col, OrgX, OrgY)

        Sn1 = Trim(Str(Math.Abs(x5 - x2) * Scal))
        Chy = up + 100 / Scal + oft / Scal
        Chx = (x5 + x2) / 2 - mojisize * Len(Sn1) / 2
        SnpoH(x5, up + oft / Scal, x2, up + oft / Scal, x5, up + 100 / Scal,
            Chx, Chy, mojisize, Sn1, "KANJI", Gasou, Thickness, col, OrgX, OrgY)

        Sn1 = Trim(Str(Math.Abs(x1 - x2) * Scal))
        Chy = up + 200 / Scal + oft / Scal
        Chx = (x1 + x2) / 2 - mojisize * Len(Sn1) / 2
        SnpoH(x1, up + oft / Scal, x2, up + oft / Scal, x1, up + 200 / Scal,
            Chx, Chy, mojisize, Sn1, "KANJI", Gasou, Thickness, col, OrgX, OrgY)

        '------------------------------------------------------
        Sn1 = Trim(Str(Math.Abs(y20 - y18) * Scal))
        ' Lower vertical chain: the base depth Hg (y20 to y18), the block depth Hc (y30 to y28)
        ' and the Hmort layer (y28 to y15). The gap between y30 and y18 has no separate dimension
        ' but is included in the total from y20 to y15.
        Chx = lft - 100 / Scal - oft / Scal
        Chy = (y20 + y18) / 2 - mojisize * Len(Sn1) / 2
        SnpoV(lft - oft / Scal, y20, lft - oft / Scal, y18, lft - 100 / Scal, y20,
            Chx, Chy, mojisize, Sn1, "KANJI", Gasou, Thickness, col, OrgX, OrgY)

        Sn1 = Trim(Str(Math.Abs(y30 - y28) * Scal))
        Chx = lft - 100 / Scal - oft / Scal
        Chy = (y30 + y28) / 2 - mojisize * Len(Sn1) / 2
        SnpoV(lft - oft / Scal, y30, lft - oft / Scal, y28, lft - 100 / Scal, y30,
            Chx, Chy, mojisize, Sn1, "KANJI", Gasou, Thickness, col, OrgX, OrgY)


        Sn1 = Trim(Str(Math.Abs(y28 - y15) * Scal))
        Chx = lft - 100 / Scal - oft / Scal
        Chy = (y28 + y15) / 2 - mojisize * Len(Sn1) / 2
        SnpoV(lft - oft / Scal, y28, lft - oft / Scal, y15, lft - 100 / Scal, y28,
            Chx, Chy, mojisize, Sn1, "KANJI", Gasou, Thickness, col, OrgX, OrgY)


        ' Bottom chain below down: the base overhang from -Bg to -b11/2, the width b11, the
        ' overhang from b11/2 to Bg, then the full 2·Bg on the 200/Scal line.
        Sn1 = Trim(Str(Math.Abs(x20 - x17) * Scal))
        Chy = down - 100 / Scal + oft / Scal
        Chx = (x20 + x17) / 2 - mojisize * Len(Sn1) / 2
        SnpoH(x20, down - oft / Scal, x17, down - oft / Scal, x20, down - 100 / Scal,
            Chx, Chy, mojisize, Sn1, "KANJI", Gasou, Thickness, col, OrgX, OrgY)

        Sn1 = Trim(Str(Math.Abs(x17 - x16) * Scal))
        Chy = down - 100 / Scal + oft / Scal
        Chx = (x17 + x16) / 2 - mojisize * Len(Sn1) / 2
        SnpoH(x17, down - oft / Scal, x16, down - oft / Scal, x17, down - 100 / Scal,
            Chx, Chy, mojisize, Sn1, "KANJI", Gasou, Thickness, col, OrgX, OrgY)

        Sn1 = Trim(Str(Math.Abs(x16 - x19) * Scal))
        Chy = down - 100 / Scal + oft / Scal
        Chx = (x16 + x19) / 2 - mojisize * Len(Sn1) / 2
        SnpoH(x16, down - oft / Scal, x19, down - oft / Scal, x16, down - 100 / Scal,
            Chx, Chy, mojisize, Sn1, "KANJI", Gasou, Thickness, col, OrgX, OrgY)


        Sn1 = Trim(Str(Math.Abs(x20 - x19) * Scal))
        Chy = down - 200 / Scal + oft / Scal
        Chx = (x20 + x19) / 2 - mojisize * Len(Sn1) / 2
        SnpoH(x20, down - oft / Scal, x19, down - oft / Scal, x20, down - 200 / Scal,
            Chx, Chy, mojisize, Sn1, "KANJI", Gasou, Thickness, col, OrgX, OrgY)

        Sn1 = Trim(Str(Math.Abs(y20 - y15) * Scal))
        Chx = lft - 200 / Scal - oft / Scal
        Chy = (y15 + y20) / 2 - mojisize * Len(Sn1) / 2
        SnpoV(lft - oft / Scal, y20, lft - oft / Scal, y15, lft - 200 / Scal, y20,
            Chx, Chy, mojisize, Sn1, "KANJI", Gasou, Thickness, col, OrgX, OrgY)


        ' Dimensions for the single corner cut at x8/y8 to x7/y7; both read cc times Scal.
        Sn1 = Trim(Str(Math.Abs(x8 - x7) * Scal))
        Chy = y8 - 100 / Scal + oft / Scal
        Chx = (x8 + x7) / 2 - mojisize * Len(Sn1) / 2
        SnpoH(x8, y8 - oft / Scal, x7, y7 - oft / Scal, x8, y8 - 100 / Scal,
            Chx, Chy, mojisize, Sn1, "KANJI", Gasou, Thickness, col, OrgX, OrgY)

        Sn1 = Trim(Str(Math.Abs(y8 - y7) * Scal))
        Chx = x7 + 100 / Scal - oft / Scal
        Chy = (y8 + y7) / 2 - mojisize * Len(Sn1) / 2
        SnpoV(x8 + oft / Scal, y8, x7 + oft / Scal, y7, x7 + 100 / Scal, y8,
            Chx, Chy, mojisize, Sn1, "KANJI", Gasou, Thickness, col, OrgX, OrgY)

        '-----------------------------------------------------------------------
        ' *** 支圧応力 ***
        '-----------------------------------------------------------------------
        layer0("D-STR")


        ' Number of circle rows in the base, one per 50 units of scaled depth. CInt rounds halves
        ' to even: Hg·Scal = 200 gives 4, and 125 gives 2.
        Kas = CInt(Hg * Scal / 50)
        For i = 1 To 3
            For j = 1 To Kas
                ' x(4), y(4) and x(3), y(3) still hold the base's bottom-left and bottom-right
                ' corners, because no points are rewritten after the base outline. Circle columns
                ' sit 25, 75 and 125 over Scal inside the edge, and rows sit 25, 75, … up from the
                ' bottom.
                xx1 = x(4) + 25 * (i * 2 - 1) / Scal
                yy1 = y(4) + 25 * (2 * j - 1) / Scal
                en(xx1, yy1, 25 / Scal, col, OrgX, OrgY)
            Next
        Next

        ' A fourth column of arcs at 175/Scal uses the angles 60 to 300; the right-hand side
        ' mirrors this with 240 to 120.
        alp = 60
        bet = 300
        For j = 1 To Kas
            xx1 = x(4) + 175 / Scal
            yy1 = y(4) + 25 * (2 * j - 1) / Scal
            arc2(xx1, yy1, 25 / Scal, alp, bet, Gasou, Thickness, col, OrgX, OrgY)
        Next

        For i = 1 To 3
            For j = 1 To Kas
                xx1 = x(3) - 25 * (i * 2 - 1) / Scal
                yy1 = y(3) + 25 * (2 * j - 1) / Scal
                en(xx1, yy1, 25 / Scal, col, OrgX, OrgY)
            Next
        Next

        alp = 240
        bet = 120
        For j = 1 To Kas
            xx1 = x(3) - 175 / Scal
            yy1 = y(3) + 25 * (2 * j - 1) / Scal
            arc2(xx1, yy1, 25 / Scal, alp, bet, Gasou, Thickness, col, OrgX, OrgY)
        Next

        '-----------------------------------------------------------------------
        ' *** 断面図のテキスト
        '-----------------------------------------------------------------------
        layer0("D-STR-HTXT")
        ' Each leader starts inside a layer, rises or falls at 45° for a length of 300/Scal (so
        ' each axis moves 300/Scal/√2), then runs 600/Scal horizontally. The note text is fitted
        ' along that horizontal run.
        xx1 = 3 * x16 / 4
        yy1 = (y16 + y15) / 2
        xx2 = xx1 + 300 / Scal / Math.Sqrt(2)
        yy2 = yy1 + 300 / Scal / Math.Sqrt(2)
        xx3 = xx2 + 600 / Scal
        yy3 = yy2
        Dlead1(xx1, yy1, xx2, yy2, xx3, yy3, Gasou, Thickness, col, OrgX, OrgY)


        ' Note text is 60 units high divided by Scal, with angle 0.
        Heights = 60 / Scal
        kaku = 0
        Sn1 = "敷きモルタル"
        Titles2(xx2, (yy2 + yy3) / 2, xx3, (yy2 + yy3) / 2, Heights, kaku, Sn1, "KANJI", OrgX, OrgY)

        ' This leader starts three quarters of the way out toward the base's right edge, at the
        ' mid-depth of the block, and slopes downward.
        xx1 = 3 * x19 / 4
        yy1 = (y28 + y30) / 2
        xx2 = xx1 + 300 / Scal / Math.Sqrt(2)
        yy2 = yy1 - 300 / Scal / Math.Sqrt(2)
        xx3 = xx2 + 600 / Scal
        yy3 = yy2
        Dlead1(xx1, yy1, xx2, yy2, xx3, yy3, Gasou, Thickness, col, OrgX, OrgY)


        Heights = 60 / Scal
        kaku = 0
        Sn1 = "基礎コンクリート"
        Titles2(xx2, (yy2 + yy3) / 2, xx3, (yy2 + yy3) / 2, Heights, kaku, Sn1, "KANJI", OrgX, OrgY)


        ' Same leader shape, starting at the base's mid-depth.
        xx1 = 3 * x19 / 4
        yy1 = (y18 + y19) / 2
        xx2 = xx1 + 300 / Scal / Math.Sqrt(2)
        yy2 = yy1 - 300 / Scal / Math.Sqrt(2)
        xx3 = xx2 + 600 / Scal
        yy3 = yy2
        Dlead1(xx1, yy1, xx2, yy2, xx3, yy3, Gasou, Thickness, col, OrgX, OrgY)


        Heights = 60 / Scal
        kaku = 0
        Sn1 = "再生クラッシャーラン"
        Titles2(xx2, (yy2 + yy3) / 2, xx3, (yy2 + yy3) / 2, Heights, kaku, Sn1, "KANJI", OrgX, OrgY)
        '----付加
        layer0("D-STR")
        ' Two nested rectangles placed 10/Scal outside and 10/Scal inside a common line, so they
        ' are 20/Scal apart. Their sides sit at ±(b1+b11)/4, the average of the two half-widths.
        x(1) = -(b1 + b11) / 4 - 10 / Scal
        y(1) = (h11 - h1) / 4 - 10 / Scal

        x(2) = x(1)
        y(2) = (h1 + 3 * h11) / 4 + 10 / Scal

        x(3) = (b1 + b11) / 4 + 10 / Scal
        y(3) = y(2)
        x(4) = x(3)
        y(4) = y(1)
        x(5) = x(1)
        y(5) = y(1)
        kakou11(x, y, 5, Gasou, Thickness, col, OrgX, OrgY)

        '---
        x(1) = -(b1 + b11) / 4 + 10 / Scal
        y(1) = (h11 - h1) / 4 + 10 / Scal

        x(2) = x(1)
        y(2) = (h1 + 3 * h11) / 4 - 10 / Scal

        x(3) = (b1 + b11) / 4 - 10 / Scal
        y(3) = y(2)
        x(4) = x(3)
        y(4) = y(1)
        x(5) = x(1)
        y(5) = y(1)
        kakou11(x, y, 5, Gasou, Thickness, col, OrgX, OrgY)
        '----------------------------------------------------------------------------
        x(1) = -b1 / 2
        y(1) = t22
        r2 = 10 / Scal

        ' Small circles of radius 10/Scal at the four corners of b1 by h1 that the cut outline
        ' removed.
        en(x(1), y(1), r2, col, OrgX, OrgY)

        x(1) = -b1 / 2
        y(1) = t22 + h1
        r2 = 10 / Scal
        en(x(1), y(1), r2, col, OrgX, OrgY)

        x(1) = b1 / 2
        y(1) = t22 + h1
        r2 = 10 / Scal
        en(x(1), y(1), r2, col, OrgX, OrgY)

        x(1) = b1 / 2
        y(1) = t22
        r2 = 10 / Scal
        en(x(1), y(1), r2, col, OrgX, OrgY)


        ' Four-point path from the left side of the first rectangle at 4/5 of h11. It runs inward,
        ' then to the top edge at b11/5 from the side. The next three paths mirror it into the
        ' other corners.
        x(1) = -b11 / 2
        y(1) = 4 * h11 / 5
        x(2) = x(1) + t33 + t22 + cc - h11 / 5 - 10 / Scal
        y(2) = y(1)
        x(4) = -b11 / 2 + b11 / 5
        y(4) = h11
        x(3) = x(4)
        y(3) = y(4) - t22 - t33 - cc + b11 / 5 + 10 / Scal
        hasen(x, y, 4, Gasou, Thickness, col, OrgX, OrgY)


        ' Bottom-left counterpart: starts at h11/5 and ends on y = 0.
        x(1) = -b11 / 2
        y(1) = h11 / 5
        x(2) = x(1) + t33 + t22 + cc - h11 / 5 - 10 / Scal
        y(2) = y(1)
        x(4) = -b11 / 2 + b11 / 5
        y(4) = 0
        x(3) = x(4)
        y(3) = t22 + t33 + cc - b11 / 5 - 10 / Scal
        hasen(x, y, 4, Gasou, Thickness, col, OrgX, OrgY)


        ' Bottom-right mirror: the x offsets change sign.
        x(1) = b11 / 2
        y(1) = h11 / 5
        x(2) = x(1) - t33 - t22 - cc + h11 / 5 + 10 / Scal
        y(2) = y(1)
        x(4) = b11 / 2 - b11 / 5
        y(4) = 0
        x(3) = x(4)
        y(3) = t22 + t33 + cc - b11 / 5 - 10 / Scal
        hasen(x, y, 4, Gasou, Thickness, col, OrgX, OrgY)


        ' Top-right mirror: ends on the top edge at b11/5 inside the right side.
        x(1) = b11 / 2
        y(1) = 4 * h11 / 5
        x(2) = x(1) - t33 - t22 - cc + h11 / 5 + 10 / Scal
        y(2) = y(1)
        x(4) = b11 / 2 - b11 / 5
        y(4) = h11
        x(3) = x(4)
        y(3) = y(4) - t22 - t33 - cc + b11 / 5 + 10 / Scal
        hasen(x, y, 4, Gasou, Thickness, col, OrgX, OrgY)
    End Sub

End Class
