' Draws a unit-quantity calculation sheet as layered drawing output. waku2 draws the page border,
' title, ruled quantity table and reinforcement table, and their column headings. Suryo and Suryo9
' then fill the quantity rows with text. All three reset the origin with org(0, 0), place text
' through Titles2 and lines through kakou11, and share form fields such as OrgX, OrgY, Heights,
' kaku, style and px/py. Row heights and the column centres (40, 70, 125, 169, 182) in the filling
' methods sit inside the bands and columns that waku2 rules, so the grid and the text must be
' changed together.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form


    Public Sub Suryo9()

        ' Resets the origin and text size before anything is placed, because org, mojisize and
        ' Heights are shared fields and may hold values from an earlier drawing routine.
        org(0, 0)
        mojisize = 2.5
        Heights = mojisize

        ' Val turns text that does not start with a number into 0, so empty boxes give zero sizes
        ' without an exception. The rows below take their values from b44, Scal, b2, Conc1, Waku1,
        ' namae, L1 and block1, which must already hold current values when this runs.
        Kisoatu = Val(TextBox1.Text)
        Kisohaba = Val(TextBox2.Text)
        Morutaruatu = Val(TextBox3.Text)
        KisoConB = Val(TextBox11.Text)
        KisoConH = Val(TextBox12.Text)

        layer0("D-MTR-MTXT")

        mojisize = 2.5
        Heights = mojisize


        ' The material caption sits at y 95.5, in the band between the rules at 95 and 103 that
        ' waku2 draws above the first data row.
        Dim moji As String = "材料　10.0m当り"
        Dim x As Double
        Dim y As Double
        y = 95.5
        x = 165
        kaku = 0
        style = "KANJI"
        Titles2(x, y, x + 10, y, Heights, kaku, moji, style, OrgX, OrgY)


        moji = Trim("基面整正")
        y = 80.5
        ' Each label is centred on its column by subtracting half of mojisize times the character
        ' count. For "基面整正" (4 characters at 2.5), x = 40 - 5 = 35.
        x = 40 - mojisize * Len(moji) / 2
        kaku = 0
        style = "KANJI"
        Titles2(x, y, x + 10, y, Heights, kaku, moji, style, OrgX, OrgY)


        ' An empty string has length 0, so x is exactly 70 and the specification cell of this row
        ' is drawn with no text.
        moji = ""
        y = 80.5
        x = 70 - mojisize * Len(moji) / 2
        kaku = 0
        style = "KANJI"
        Titles2(x, y, x + 10, y, Heights, kaku, moji, style, OrgX, OrgY)

        ' Width in metres times a fixed 10 m length. If b44 * Scal is 650, this shows "0.650×10.0"
        ' and the quantity cell below shows 6.500.
        moji = Trim(Format(b44 * Scal / 1000.0, "0.000") + "×" + Format(10.0, "0.0"))
        y = 80.5
        x = 125 - mojisize * Len(moji) / 2
        kaku = 0
        style = "KANJI"
        Titles2(x, y, x + 10, y, Heights, kaku, moji, style, OrgX, OrgY)

        moji = Trim("m2")
        y = 80.5
        x = 169 - mojisize * Len(moji) / 2
        kaku = 0
        style = "KANJI"
        Titles2(x, y, x + 10, y, Heights, kaku, moji, style, OrgX, OrgY)

        moji = Trim(Format(b44 * Scal * 10.0 / 1000.0, "0.000"))
        y = 80.5
        x = 182 - mojisize * Len(moji) / 2
        kaku = 0
        style = "KANJI"
        Titles2(x, y, x + 10, y, Heights, kaku, moji, style, OrgX, OrgY)


        moji = Trim("基礎砕石")
        y = 73
        ' This offset uses 3 per character, so for 4 characters x = 40 - 6 = 34.
        x = 40 - 3 * Len(moji) / 2
        kaku = 0
        style = "KANJI"
        Titles2(x, y, x + 10, y, Heights, kaku, moji, style, OrgX, OrgY)


        ' The smaller 2.0 height lets two lines of specification text fit into one 7.5 band. They
        ' are placed at y 77 and 73, between the rules at 72.5 and 80.
        mojisize = 2.0
        Heights = mojisize


        moji = Trim("再生クラッシャーラン")
        y = 77.0
        ' The offset uses 2.5 per character while the height is 2.0. For the 10-character name, x
        ' = 70 - 12.5 = 57.5, just right of the column rule at 55.
        x = 70 - 2.5 * Len(moji) / 2
        kaku = 0
        style = "KANJI"
        Titles2(x, y, x + 10, y, Heights, kaku, moji, style, OrgX, OrgY)

        moji = "t=" + Format(100, "0")
        y = 73
        x = 70 - mojisize * Len(moji) / 2
        kaku = 0
        style = "KANJI"
        Titles2(x, y, x + 10, y, Heights, kaku, moji, style, OrgX, OrgY)


        ' Restores the normal 2.5 size for the remaining rows, since mojisize and Heights stay
        ' changed otherwise.
        mojisize = 2.5
        Heights = mojisize

        moji = Trim(Format(b44 * Scal / 1000.0, "0.000") + "×" + Format(10.0, "0.0"))
        y = 73
        x = 125 - mojisize * Len(moji) / 2
        kaku = 0
        style = "KANJI"
        Titles2(x, y, x + 10, y, Heights, kaku, moji, style, OrgX, OrgY)


        moji = Trim("m2")
        y = 73
        x = 169 - mojisize * Len(moji) / 2
        kaku = 0
        style = "KANJI"
        Titles2(x, y, x + 10, y, Heights, kaku, moji, style, OrgX, OrgY)


        moji = Trim(Format(b44 * Scal * 10.0 / 1000.0, "0.000"))
        y = 73
        x = 182 - mojisize * Len(moji) / 2
        kaku = 0
        style = "KANJI"
        Titles2(x, y, x + 10, y, Heights, kaku, moji, style, OrgX, OrgY)


        moji = Trim("敷モルタル")
        y = 65.5
        x = 40 - mojisize * Len(moji) / 2
        kaku = 0
        style = "KANJI"
        Titles2(x, y, x + 10, y, Heights, kaku, moji, style, OrgX, OrgY)

        moji = "1:3"
        y = 65.6
        x = 70 - mojisize * Len(moji) / 2
        kaku = 0
        style = "KANJI"
        Titles2(x, y, x + 10, y, Heights, kaku, moji, style, OrgX, OrgY)


        ' Width times a fixed 0.01 m mortar thickness times 10 m. With b2 = 500 this shows
        ' "0.500×0.010×10.000".
        moji = Trim(Format(b2 / 1000.0, "0.000") + "×" + Format(0.01, "0.000") + "×" + Format(10.0, "0.000"))
        y = 65.5
        x = 125 - mojisize * Len(moji) / 2
        kaku = 0
        style = "KANJI"
        Titles2(x, y, x + 10, y, Heights, kaku, moji, style, OrgX, OrgY)

        moji = Trim("m3")
        y = 65.5
        x = 169 - mojisize * Len(moji) / 2
        kaku = 0
        style = "KANJI"
        Titles2(x, y, x + 10, y, Heights, kaku, moji, style, OrgX, OrgY)

        ' b2 / 1000 * 10 / 1000 * 10 equals b2 / 1000 * 0.01 * 10. With b2 = 500 the volume is
        ' 0.050, matching the formula cell.
        moji = Trim(Format(b2 / 1000.0 * 10.0 / 1000.0 * 10.0, "0.000"))
        y = 65.5
        x = 182 - mojisize * Len(moji) / 2
        kaku = 0
        style = "KANJI"
        Titles2(x, y, x + 10, y, Heights, kaku, moji, style, OrgX, OrgY)

        '基礎コンクリート
        moji = Trim("基礎コンクリート")
        y = 58.0
        x = 40 - mojisize * Len(moji) / 2
        kaku = 0
        style = "KANJI"
        Titles2(x, y, x + 10, y, Heights, kaku, moji, style, OrgX, OrgY)
        moji = "σck=18N/mm2"
        y = 58.0
        ' Dividing by 2 twice counts each character as a quarter of mojisize each side. For the 11
        ' characters at 2.5, x = 70 - 6.875 = 63.125.
        x = 70 - mojisize * Len(moji) / 2 / 2
        kaku = 0
        style = "KANJI"
        Titles2(x, y, x + 10, y, Heights, kaku, moji, style, OrgX, OrgY)
        moji = "土木構造物標準図より"
        y = 58.0
        x = 125 - mojisize * Len(moji) / 2
        kaku = 0
        style = "KANJI"
        Titles2(x, y, x + 10, y, Heights, kaku, moji, style, OrgX, OrgY)
        moji = Trim("m3")
        y = 58.0
        x = 169 - mojisize * Len(moji) / 2
        kaku = 0
        style = "KANJI"
        Titles2(x, y, x + 10, y, Heights, kaku, moji, style, OrgX, OrgY)
        ' The concrete and formwork quantities are not computed here. Conc1 and Waku1 are only
        ' formatted to three decimals, and the formula cell carries a fixed reference text
        ' instead.
        moji = Format(Conc1, "0.000")
        y = 58.0
        x = 182 - mojisize * Len(moji) / 2
        kaku = 0
        style = "KANJI"
        Titles2(x, y, x + 10, y, Heights, kaku, moji, style, OrgX, OrgY)


        moji = Trim("型　　枠")
        y = 50.5
        x = 40 - mojisize * Len(moji) / 2
        kaku = 0
        style = "KANJI"
        Titles2(x, y, x + 10, y, Heights, kaku, moji, style, OrgX, OrgY)
        moji = "　"
        y = 50.5
        x = 70 - mojisize * Len(moji) / 2
        kaku = 0
        style = "KANJI"
        Titles2(x, y, x + 10, y, Heights, kaku, moji, style, OrgX, OrgY)
        moji = "土木構造物標準図より"
        y = 50.5
        x = 125 - mojisize * Len(moji) / 2
        kaku = 0
        style = "KANJI"
        Titles2(x, y, x + 10, y, Heights, kaku, moji, style, OrgX, OrgY)
        moji = Trim("m2")
        y = 50.5
        x = 169 - mojisize * Len(moji) / 2
        kaku = 0
        style = "KANJI"
        Titles2(x, y, x + 10, y, Heights, kaku, moji, style, OrgX, OrgY)
        moji = Format(Waku1, "0.000")
        y = 50.5
        x = 182 - mojisize * Len(moji) / 2
        kaku = 0
        style = "KANJI"
        Titles2(x, y, x + 10, y, Heights, kaku, moji, style, OrgX, OrgY)

        '組合せL型
        moji = Trim("組合せL型側溝")
        y = 43
        x = 40 - mojisize * Len(moji) / 2
        kaku = 0
        style = "KANJI"
        Titles2(x, y, x + 10, y, Heights, kaku, moji, style, OrgX, OrgY)
        moji = namae
        y = 43
        x = 70 - mojisize * Len(moji) / 2 / 2
        kaku = 0
        style = "KANJI"
        Titles2(x, y, x + 10, y, Heights, kaku, moji, style, OrgX, OrgY)
        ' Str puts a leading space before a non-negative number, so L1 = 1000 gives "L= 1000".
        ' That space also counts in Len for centring.
        moji = "L=" + Str(L1)
        y = 43
        x = 125 - mojisize * Len(moji) / 2
        kaku = 0
        style = "KANJI"
        Titles2(x, y, x + 10, y, Heights, kaku, moji, style, OrgX, OrgY)
        moji = Trim("個")
        y = 43
        x = 169 - mojisize * Len(moji) / 2
        kaku = 0
        style = "KANJI"
        Titles2(x, y, x + 10, y, Heights, kaku, moji, style, OrgX, OrgY)
        ' block1 is placed as the piece count under the unit 個.
        moji = block1
        y = 43
        x = 182 - mojisize * Len(moji) / 2
        kaku = 0
        style = "KANJI"
        Titles2(x, y, x + 10, y, Heights, kaku, moji, style, OrgX, OrgY)

    End Sub

    ''' <summary>
    ''' Fills the quantity rows on the "D-MTR-MTXT" layer with base width, crushed stone and mortar
    ''' quantities taken from the form's text boxes and BL. Unlike Suryo9, it sets mojisize to 3 but
    ''' leaves Heights alone, so text height comes from whatever value Heights last held.
    ''' </summary>
    Public Sub Suryo()

        layer0("D-MTR-MTXT")
        org(0, 0)

        ' Centring below uses 3 per character. For "基面整正", x = 40 - 6 = 34.
        mojisize = 3
        Kisoatu = Val(TextBox1.Text)
        Kisohaba = Val(TextBox2.Text)
        Morutaruatu = Val(TextBox3.Text)


        Dim moji As String = Trim("基面整正")
        Dim x, y As Double
        y = 80.5
        x = 40 - mojisize * Len(moji) / 2
        kaku = 0
        style = "KANJI"
        Titles2(x, y, x + 10, y, Heights, kaku, moji, style, OrgX, OrgY)


        moji = ""
        y = 80.5
        x = 70 - mojisize * Len(moji) / 2
        kaku = 0
        style = "KANJI"
        Titles2(x, y, x + 10, y, Heights, kaku, moji, style, OrgX, OrgY)

        ' Kisohaba is taken as millimetres. The width shows three decimals, so that a value of 650
        ' shows "0.650×10.0" and agrees with the quantity row, 6.5 m2.
        moji = Trim(Format(Kisohaba / 1000.0, "0.000") + "×" + Format(10.0, "0.0"))
        y = 80.5
        x = 125 - mojisize * Len(moji) / 2
        kaku = 0
        style = "KANJI"
        Titles2(x, y, x + 10, y, Heights, kaku, moji, style, OrgX, OrgY)


        moji = Trim("m2")
        y = 80.5
        x = 169 - mojisize * Len(moji) / 2
        kaku = 0
        style = "KANJI"
        Titles2(x, y, x + 10, y, Heights, kaku, moji, style, OrgX, OrgY)

        ' Width in millimetres times 10 m, divided by 1000, gives square metres rounded to one
        ' decimal.
        moji = Trim(Format(Kisohaba * 10.0 / 1000.0, "0.0"))
        y = 80.5
        x = 182 - mojisize * Len(moji) / 2
        kaku = 0
        style = "KANJI"
        Titles2(x, y, x + 10, y, Heights, kaku, moji, style, OrgX, OrgY)


        ' At size 3 the 10-character name is offset by 15, giving x = 25. That is the left edge of
        ' the inner frame.
        moji = Trim("再生クラッシャーラン")
        y = 73
        x = 40 - mojisize * Len(moji) / 2
        kaku = 0
        style = "KANJI"
        Titles2(x, y, x + 10, y, Heights, kaku, moji, style, OrgX, OrgY)

        ' The thickness label follows the base thickness Kisoatu, as in Suryo2.
        moji = "t=" + Format(Kisoatu, "0")
        y = 73
        x = 70 - mojisize * Len(moji) / 2
        kaku = 0
        style = "KANJI"
        Titles2(x, y, x + 10, y, Heights, kaku, moji, style, OrgX, OrgY)


        moji = Trim(Format(Kisohaba / 1000.0, "0.000") + "×" + Format(10.0, "0.0"))
        y = 73
        x = 125 - mojisize * Len(moji) / 2
        kaku = 0
        style = "KANJI"
        Titles2(x, y, x + 10, y, Heights, kaku, moji, style, OrgX, OrgY)


        moji = Trim("m2")
        y = 73
        x = 169 - mojisize * Len(moji) / 2
        kaku = 0
        style = "KANJI"
        Titles2(x, y, x + 10, y, Heights, kaku, moji, style, OrgX, OrgY)


        moji = Trim(Format(Kisohaba * 10.0 / 1000.0, "0.0"))
        y = 73
        x = 182 - mojisize * Len(moji) / 2
        kaku = 0
        style = "KANJI"
        Titles2(x, y, x + 10, y, Heights, kaku, moji, style, OrgX, OrgY)


        moji = Trim("敷モルタル")
        y = 65.5
        x = 40 - mojisize * Len(moji) / 2
        kaku = 0
        style = "KANJI"
        Titles2(x, y, x + 10, y, Heights, kaku, moji, style, OrgX, OrgY)

        moji = "1:3"
        y = 65.6
        x = 70 - mojisize * Len(moji) / 2
        kaku = 0
        style = "KANJI"
        Titles2(x, y, x + 10, y, Heights, kaku, moji, style, OrgX, OrgY)


        ' BL is scaled to metres while Morutaruatu is printed as entered. With BL = 500 and
        ' Morutaruatu = 20 this shows "0.5×20.0×10.0".
        moji = Trim(Format(BL / 1000.0, "0.0") + "×" + Format(Morutaruatu, "0.0") + "×" + Format(10.0, "0.0"))
        y = 65.5
        x = 125 - mojisize * Len(moji) / 2
        kaku = 0
        style = "KANJI"
        Titles2(x, y, x + 10, y, Heights, kaku, moji, style, OrgX, OrgY)

        moji = Trim("m3")
        y = 65.5
        x = 169 - mojisize * Len(moji) / 2
        kaku = 0
        style = "KANJI"
        Titles2(x, y, x + 10, y, Heights, kaku, moji, style, OrgX, OrgY)

        ' Morutaruatu is divided by 1000 here, so 500 / 1000 * 20 / 1000 * 10 = 0.1, shown as
        ' "0.1".
        moji = Trim(Format(BL / 1000.0 * Morutaruatu / 1000.0 * 10.0, "0.0"))
        y = 65.5
        x = 182 - mojisize * Len(moji) / 2
        kaku = 0
        style = "KANJI"
        Titles2(x, y, x + 10, y, Heights, kaku, moji, style, OrgX, OrgY)


        ' The 58.0 row repeats the mortar label, mix and formula of the row above, with 個 as its
        ' unit.
        moji = Trim("敷モルタル")
        y = 58.0
        x = 40 - mojisize * Len(moji) / 2
        kaku = 0
        style = "KANJI"
        Titles2(x, y, x + 10, y, Heights, kaku, moji, style, OrgX, OrgY)

        moji = "1:3"
        y = 58.0
        x = 70 - mojisize * Len(moji) / 2
        kaku = 0
        style = "KANJI"
        Titles2(x, y, x + 10, y, Heights, kaku, moji, style, OrgX, OrgY)


        moji = Trim(Format(BL / 1000.0, "0.0") + "×" + Format(Morutaruatu, "0.0") + "×" + Format(10.0, "0.0"))
        y = 58.0
        x = 125 - mojisize * Len(moji) / 2
        kaku = 0
        style = "KANJI"
        Titles2(x, y, x + 10, y, Heights, kaku, moji, style, OrgX, OrgY)

        moji = Trim("個")
        y = 58.0
        x = 169 - mojisize * Len(moji) / 2
        kaku = 0
        style = "KANJI"
        Titles2(x, y, x + 10, y, Heights, kaku, moji, style, OrgX, OrgY)

        moji = Trim(Format(BL / 1000.0 * Morutaruatu / 1000.0 * 10.0, "0.0"))
        y = 58.0
        x = 182 - mojisize * Len(moji) / 2
        kaku = 0
        style = "KANJI"
        Titles2(x, y, x + 10, y, Heights, kaku, moji, style, OrgX, OrgY)


    End Sub

    ''' <summary>
    ''' Draws the sheet frame, title and both tables on the frame and text layers. Suryo and Suryo9
    ''' place their rows inside this grid, so its coordinates fix where their text lands.
    ''' </summary>
    Public Sub waku2()

        org(0, 0)

        '図面枠
        layer0("D-TTL-FRAM")

        ' The outer border is 211 by 297. It is drawn as a closed polyline of 5 points whose last
        ' point repeats the first.
        px(1) = 0
        py(1) = 0
        px(2) = 211
        py(2) = 0
        px(3) = 211
        py(3) = 297
        px(4) = 0
        py(4) = 297
        px(5) = 0
        py(5) = 0
        kakou11(px, py, 5, Gasou, Thickness, col, OrgX, OrgY)

        ' The inner frame leaves a 25 margin on the left and 20 on the right, top and bottom.
        ' Later code reads px(1) and px(2) from this rectangle.
        px(1) = 25
        py(1) = 20
        px(2) = 191
        py(2) = 20
        px(3) = 191
        py(3) = 277
        px(4) = 25
        py(4) = 277
        px(5) = 25
        py(5) = 20
        kakou11(px, py, 5, Gasou, Thickness, col, OrgX, OrgY)

        layer0("D-TTL-TXT")
        Heights = 4

        Dim moji As String = "単　位　数　量　計　算　書"
        Dim x, y As Double
        Dim n As Integer
        ' n is fixed from the title height of 4 and is not recomputed later. Every heading in this
        ' method is therefore centred with 4 per character, even after Heights drops to 3.
        n = CInt(Heights)
        y = 272
        ' px(1) and px(2) still hold the inner frame's 25 and 191, so the centre is 108. For the
        ' 13-character title, x = 108 - 26 = 82. Moving this after the rules below would change
        ' the centre.
        x = (px(1) + px(2)) / 2 - n * Len(moji) / 2
        kaku = 0
        style = "KANJI"
        Titles2(x, y, x + 10, y, Heights, kaku, moji, style, OrgX, OrgY)


        layer0("D-TTL-FRAM")

        ' Three full-width rules: one under the title at 269, and two at 103 and 95 that bound the
        ' band holding the material caption.
        px(1) = 25
        py(1) = 269
        px(2) = 191
        py(2) = 269
        kakou11(px, py, 2, Gasou, Thickness, col, OrgX, OrgY)

        px(1) = 25
        py(1) = 103
        px(2) = 191
        py(2) = 103
        kakou11(px, py, 2, Gasou, Thickness, col, OrgX, OrgY)

        px(1) = 25
        py(1) = 95
        px(2) = 191
        py(2) = 95
        kakou11(px, py, 2, Gasou, Thickness, col, OrgX, OrgY)

        layer0("D-TTL-TXT")
        Heights = 3

        moji = "名　称"
        y = 103
        x = 40 - n * Len(moji) / 2
        kaku = 0
        style = "KANJI"
        Titles2(x, y, x + 10, y, Heights, kaku, moji, style, OrgX, OrgY)

        moji = "規格寸法"
        y = 103
        x = 70 - n * Len(moji) / 2
        kaku = 0
        style = "KANJI"
        Titles2(x, y, x + 10, y, Heights, kaku, moji, style, OrgX, OrgY)

        moji = "計 算 式"
        y = 103
        x = 125 - n * Len(moji) / 2
        kaku = 0
        style = "KANJI"
        Titles2(x, y, x + 10, y, Heights, kaku, moji, style, OrgX, OrgY)

        moji = "単位"
        y = 103
        x = 169 - n * Len(moji) / 2
        kaku = 0
        style = "KANJI"
        Titles2(x, y, x + 10, y, Heights, kaku, moji, style, OrgX, OrgY)

        moji = "数　量"
        y = 103
        x = 182 - n * Len(moji) / 2
        kaku = 0
        style = "KANJI"
        Titles2(x, y, x + 10, y, Heights, kaku, moji, style, OrgX, OrgY)

        layer0("D-TTL-FRAM")

        ' Twelve rules, 7.5 apart, from 110 down to 27.5. Together they form the quantity rows
        ' (110 to 65) and the reinforcement rows (57.5 to 27.5).
        For i = 1 To 12
            px(1) = 25
            py(1) = 117.5 - 7.5 * i
            px(2) = 191
            py(2) = 117.5 - 7.5 * i
            kakou11(px, py, 2, Gasou, Thickness, col, OrgX, OrgY)
        Next

        ' Column dividers at 55, 85, 165 and 173 run only through the quantity rows, 110 to 65.
        ' They bound the column centres 40, 70, 125, 169 and 182 used by the filling methods.
        px(1) = 55
        py(1) = 110
        px(2) = 55
        py(2) = 65
        kakou11(px, py, 2, Gasou, Thickness, col, OrgX, OrgY)
        px(1) = 85
        py(1) = 110
        px(2) = 85
        py(2) = 65
        kakou11(px, py, 2, Gasou, Thickness, col, OrgX, OrgY)
        px(1) = 165
        py(1) = 110
        px(2) = 165
        py(2) = 65
        kakou11(px, py, 2, Gasou, Thickness, col, OrgX, OrgY)
        px(1) = 173
        py(1) = 110
        px(2) = 173
        py(2) = 65
        kakou11(px, py, 2, Gasou, Thickness, col, OrgX, OrgY)

        ' The reinforcement table has its own dividers, from 57.5 down to 27.5, at 35, 55, 65,
        ' 100, 135, 160 and 170.
        px(1) = 35
        py(1) = 57.5
        px(2) = 35
        py(2) = 27.5
        kakou11(px, py, 2, Gasou, Thickness, col, OrgX, OrgY)
        px(1) = 55
        py(1) = 57.5
        px(2) = 55
        py(2) = 27.5
        kakou11(px, py, 2, Gasou, Thickness, col, OrgX, OrgY)
        px(1) = 65
        py(1) = 57.5
        px(2) = 65
        py(2) = 27.5
        kakou11(px, py, 2, Gasou, Thickness, col, OrgX, OrgY)
        px(1) = 100
        py(1) = 57.5
        px(2) = 100
        py(2) = 27.5
        kakou11(px, py, 2, Gasou, Thickness, col, OrgX, OrgY)

        px(1) = 135
        py(1) = 57.5
        px(2) = 135
        py(2) = 27.5
        kakou11(px, py, 2, Gasou, Thickness, col, OrgX, OrgY)
        px(1) = 160
        py(1) = 57.5
        px(2) = 160
        py(2) = 27.5
        kakou11(px, py, 2, Gasou, Thickness, col, OrgX, OrgY)
        px(1) = 170
        py(1) = 57.5
        px(2) = 170
        py(2) = 27.5
        kakou11(px, py, 2, Gasou, Thickness, col, OrgX, OrgY)

        layer0("D-TTL-TXT")

        ' Reinforcement headings sit on the rule at 50, in the band up to 57.5.
        moji = "記号"
        y = 50
        x = 30 - n * Len(moji) / 2
        kaku = 0
        style = "KANJI"
        Titles2(x, y, x + 10, y, Heights, kaku, moji, style, OrgX, OrgY)

        moji = "鉄筋径"
        y = 50
        x = 45 - n * Len(moji) / 2
        kaku = 0
        style = "KANJI"
        Titles2(x, y, x + 10, y, Heights, kaku, moji, style, OrgX, OrgY)

        moji = "1本当りの長さ(mm)"
        y = 50
        ' Three characters are taken off the count before centring. The 11-character heading
        ' counts as 8, giving x = 82.5 - 16 = 66.5.
        x = 82.5 - n * (Len(moji) - 3) / 2
        kaku = 0
        style = "KANJI"
        Titles2(x, y, x + 10, y, Heights, kaku, moji, style, OrgX, OrgY)

        ' 本数 is centred at 60, in the narrow column between the dividers at 55 and 65.
        moji = "本数"
        y = 50
        x = 60 - n * Len(moji) / 2
        kaku = 0
        style = "KANJI"
        Titles2(x, y, x + 10, y, Heights, kaku, moji, style, OrgX, OrgY)


        moji = "単位質量(kg/m)"
        y = 50
        ' The 10-character heading counts as 7 here, so x = 117.5 - 14 = 103.5.
        x = 117.5 - n * (Len(moji) - 3) / 2
        kaku = 0
        style = "KANJI"
        Titles2(x, y, x + 10, y, Heights, kaku, moji, style, OrgX, OrgY)


        moji = "質量(kg)"
        y = 50
        ' Two characters are taken off here, so the 6-character heading counts as 4 and x = 147.5
        ' - 8 = 139.5.
        x = 147.5 - n * (Len(moji) - 2) / 2
        kaku = 0
        style = "KANJI"
        Titles2(x, y, x + 10, y, Heights, kaku, moji, style, OrgX, OrgY)

        moji = "形状"
        y = 50
        x = 165 - n * Len(moji) / 2
        kaku = 0
        style = "KANJI"
        Titles2(x, y, x + 10, y, Heights, kaku, moji, style, OrgX, OrgY)

        moji = "備考"
        y = 50
        x = 180.5 - n * Len(moji) / 2
        kaku = 0
        style = "KANJI"
        Titles2(x, y, x + 10, y, Heights, kaku, moji, style, OrgX, OrgY)


    End Sub

End Class
