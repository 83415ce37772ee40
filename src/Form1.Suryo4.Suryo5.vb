' Writes the text of a materials quantity table for a 10.0 m length onto the drawing, one string
' per call to Titles2. Suryo4 fills the grading, crushed-stone base, mortar and ditch-block rows.
' Suryo5 fills the same rows, then adds curb base, curb mortar and curb block rows further down.
' Both methods read sizes from the form's text boxes with Val, divide millimetre values by 1000,
' and place each string by centring it on fixed column positions. Both share the form fields
' mojisize, Heights, kaku and style, and every call passes OrgX and OrgY after org(0, 0) has run.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    'メイン データ入力
    'タイトル文字用
    '数量計算

    Public Sub Suryo4()
        ' Runs before any text is placed, so every Titles2 call below receives the OrgX and OrgY
        ' values that follow this call.
        org(0, 0)
        mojisize = 2.5
        ' Titles2 is given Heights rather than mojisize, so Heights is reassigned wherever
        ' mojisize changes to keep the drawn height and the centring width equal.
        Heights = mojisize

        Call layer0("D-MTR-MTXT")
        ' Val returns 0 for empty or non-numeric text, so a blank box gives zero widths and
        ' quantities instead of an error.
        Kisoatu = Val(Me.TextBox1.Text)
        Kisohaba = Val(TextBox2.Text)
        Morutaruatu = Val(TextBox3.Text)

        mojisize = 2.5
        Heights = mojisize
        Dim tt As String = "材料　10.0m当り"
        Dim y As Double = 95.5
        Dim x As Double = 165
        kaku = 0
        style = "KANJI"
        ' The heading is placed from a fixed left x. The rows below instead subtract half of
        ' mojisize times the character count from a column centre; for example, with 4 characters
        ' at 2.5 the text starts at 40 - 5 = 35.
        Titles2(x, y, x + 10, y, Heights, kaku, tt, style, OrgX, OrgY)

        tt = Trim("基面整正")
        y = 80.5
        x = 40 - (mojisize * Len(tt)) / 2
        kaku = 0
        style = "KANJI"
        Titles2(x, y, x + 10, y, Heights, kaku, tt, style, OrgX, OrgY)

        tt = ""
        y = 80.5
        x = 70 - (mojisize * Len(tt)) / 2
        kaku = 0
        style = "KANJI"
        ' The empty string gives Len 0, so x stays exactly at the column centre of 70.
        Titles2(x, y, x + 10, y, Heights, kaku, tt, style, OrgX, OrgY)

        ' The working shows widths to three decimals, like the quantity.
        tt = Trim(Format(Kisohaba / 1000, "0.000") & "×" & Format(10, "0.0"))
        y = 80.5
        x = 125 - (mojisize * Len(tt)) / 2
        kaku = 0
        style = "KANJI"
        Titles2(x, y, x + 10, y, Heights, kaku, tt, style, OrgX, OrgY)

        tt = Trim("m2")
        y = 80.5
        ' Here the half-width is halved again, so "m2" at size 2.5 starts at 169 - 2.5*2/4 =
        ' 167.75 rather than 169 - 2.5.
        x = 169 - (mojisize * Len(tt)) / 2 / 2
        kaku = 0
        style = "KANJI"
        Titles2(x, y, x + 10, y, Heights, kaku, tt, style, OrgX, OrgY)

        ' The area is the width in metres times 10 m; for example, Kisohaba 600 gives 600*10/1000
        ' = 6.000.
        tt = Trim(Format(Kisohaba * 10 / 1000, "0.000"))
        y = 80.5
        x = 182 - (mojisize * Len(tt)) / 2
        kaku = 0
        style = "KANJI"
        Titles2(x, y, x + 10, y, Heights, kaku, tt, style, OrgX, OrgY)

        tt = Trim("基礎砕石")
        y = 73
        ' This row centres with a fixed 3 instead of mojisize, so its four characters start at 40
        ' - 6 = 34.
        x = 40 - (3 * Len(tt)) / 2
        kaku = 0
        style = "KANJI"
        Titles2(x, y, x + 10, y, Heights, kaku, tt, style, OrgX, OrgY)

        mojisize = 2
        Heights = mojisize
        tt = Trim("再生クラッシャーラン")
        y = 77
        ' The text is drawn at height 2 but centred as if each character were 2.5 wide: 10
        ' characters give 70 - 12.5 = 57.5.
        x = 70 - (2.5 * Len(tt)) / 2
        kaku = 0
        style = "KANJI"
        Titles2(x, y, x + 10, y, Heights, kaku, tt, style, OrgX, OrgY)

        ' Format with "0" rounds the thickness to a whole number, so 150.4 shows as "t=150".
        tt = "t=" & Format(Kisoatu, "0")
        y = 73
        x = 70 - (mojisize * Len(tt)) / 2
        kaku = 0
        style = "KANJI"
        Titles2(x, y, x + 10, y, Heights, kaku, tt, style, OrgX, OrgY)
        ' The size goes back to 2.5 before the remaining columns are drawn; without this they
        ' would be drawn at 2 and centred on 2.
        mojisize = 2.5
        Heights = mojisize
        tt = Trim(Format(Kisohaba / 1000, "0.000") & "×" & Format(10, "0.0"))
        y = 73
        x = 125 - (mojisize * Len(tt)) / 2
        kaku = 0
        style = "KANJI"
        Titles2(x, y, x + 10, y, Heights, kaku, tt, style, OrgX, OrgY)

        tt = Trim("m2")
        y = 73
        x = 169 - (mojisize * Len(tt)) / 2 / 2
        kaku = 0
        style = "KANJI"
        Titles2(x, y, x + 10, y, Heights, kaku, tt, style, OrgX, OrgY)

        tt = Trim(Format(Kisohaba * 10 / 1000, "0.000"))
        y = 73
        x = 182 - (mojisize * Len(tt)) / 2
        kaku = 0
        style = "KANJI"
        Titles2(x, y, x + 10, y, Heights, kaku, tt, style, OrgX, OrgY)

        tt = Trim("敷モルタル")
        y = 65.5
        x = 40 - (mojisize * Len(tt)) / 2
        kaku = 0
        style = "KANJI"
        Titles2(x, y, x + 10, y, Heights, kaku, tt, style, OrgX, OrgY)
        tt = "1:3"
        y = 65.6
        x = 70 - (mojisize * Len(tt)) / 2
        kaku = 0
        style = "KANJI"
        Titles2(x, y, x + 10, y, Heights, kaku, tt, style, OrgX, OrgY)

        ' The working line shows three factors to three decimals, and each factor is divided by
        ' 1000 separately, matching the quantity computed on the next row.
        tt = Trim(Format(g2 * Scal / 1000, "0.000") & "×" & Format(Morutaruatu / 1000, "0.000") & "×" & Format(10, "0.000"))
        y = 65.5
        x = 125 - (mojisize * Len(tt)) / 2
        kaku = 0
        style = "KANJI"
        Titles2(x, y, x + 10, y, Heights, kaku, tt, style, OrgX, OrgY)

        tt = Trim("m3")
        y = 65.5
        x = 169 - (mojisize * Len(tt)) / 2 / 2
        kaku = 0
        style = "KANJI"
        Titles2(x, y, x + 10, y, Heights, kaku, tt, style, OrgX, OrgY)

        ' Volume is width times thickness times 10 m, all in metres; for example, g2*Scal of 500
        ' and Morutaruatu of 20 give 0.5*0.02*10 = 0.100.
        tt = Trim(Format(g2 * Scal / 1000 * Morutaruatu / 1000 * 10, "0.000"))
        y = 65.5
        x = 182 - (mojisize * Len(tt)) / 2
        kaku = 0
        style = "KANJI"
        Titles2(x, y, x + 10, y, Heights, kaku, tt, style, OrgX, OrgY)

        tt = Trim("管渠型型側溝")
        y = 58
        x = 40 - (mojisize * Len(tt)) / 2
        kaku = 0
        style = "KANJI"
        Titles2(x, y, x + 10, y, Heights, kaku, tt, style, OrgX, OrgY)

        ' Str puts a leading space before non-negative numbers, so each Trim here removes it; for
        ' example, 300 gives "B300" rather than "B 300".
        tt = "B" & Trim(Str(g2 * Scal)) & "-H" & Trim(Str(c2 * Scal))
        y = 58
        x = 70 - (mojisize * Len(tt)) / 2
        kaku = 0
        style = "KANJI"
        Titles2(x, y, x + 10, y, Heights, kaku, tt, style, OrgX, OrgY)

        tt = "L=2000"
        y = 58
        x = 125 - (mojisize * Len(tt)) / 2
        kaku = 0
        style = "KANJI"
        Titles2(x, y, x + 10, y, Heights, kaku, tt, style, OrgX, OrgY)

        tt = Trim("個")
        y = 58
        x = 169 - (mojisize * Len(tt)) / 2
        kaku = 0
        style = "KANJI"
        Titles2(x, y, x + 10, y, Heights, kaku, tt, style, OrgX, OrgY)

        ' This count is fixed text and is not computed from any input; it equals a 10 000 mm
        ' length divided by the L=2000 shown in the column before it.
        tt = "5"
        y = 58
        x = 182 - (mojisize * Len(tt)) / 2
        kaku = 0
        style = "KANJI"
        Titles2(x, y, x + 10, y, Heights, kaku, tt, style, OrgX, OrgY)

    End Sub

    ''' <summary>
    ''' Uses the same layout as Suryo4 but reads six more text boxes, and the grading row adds the
    ''' curb base width to the main width.
    ''' </summary>
    Public Sub Suryo5()
        org(0, 0)
        mojisize = 2.5
        Heights = mojisize

        Kisoatu = Val(TextBox1.Text)
        Kisohaba = Val(TextBox2.Text)
        Morutaruatu = Val(TextBox3.Text)

        ' The mortar, curb base and crushed-stone width and height pairs come from boxes 5 and 6,
        ' 7 and 8, and 9 and 10 in turn, and are kept in form fields.
        FmortB = Val(TextBox5.Text)
        FkisoB = Val(TextBox7.Text)
        FsaisB = Val(TextBox9.Text)

        FmortH = Val(TextBox6.Text)
        FkisoH = Val(TextBox8.Text)
        FsaisH = Val(TextBox10.Text)

        ' In this method the text boxes are read before the layer call, while Suryo4 reads them
        ' after it.
        Call layer0("D-MTR-MTXT")

        mojisize = 2.5
        Heights = mojisize
        Dim tt As String = "材料　10.0m当り"
        Dim y As Double = 95.5
        Dim x As Double = 165
        kaku = 0
        style = "KANJI"
        Titles2(x, y, x + 10, y, Heights, kaku, tt, style, OrgX, OrgY)

        tt = Trim("基面整正")
        y = 80.5
        x = 40 - (mojisize * Len(tt)) / 2
        kaku = 0
        style = "KANJI"
        Titles2(x, y, x + 10, y, Heights, kaku, tt, style, OrgX, OrgY)

        tt = ""
        y = 80.5
        x = 70 - (mojisize * Len(tt)) / 2
        kaku = 0
        style = "KANJI"
        Titles2(x, y, x + 10, y, Heights, kaku, tt, style, OrgX, OrgY)

        ' The working shows each width to two decimals, while the quantity on the row is formatted
        ' to three.
        tt = "(" & Trim(Format(FkisoB / 1000, "0.00")) & "+" & Trim(Format(Kisohaba / 1000, "0.00") & ")×" & Format(10, "0.00"))
        y = 80.5
        x = 125 - (mojisize * Len(tt)) / 2
        kaku = 0
        style = "KANJI"
        Titles2(x, y, x + 10, y, Heights, kaku, tt, style, OrgX, OrgY)

        tt = Trim("m2")
        y = 80.5
        x = 169 - (mojisize * Len(tt)) / 2 / 2
        kaku = 0
        style = "KANJI"
        Titles2(x, y, x + 10, y, Heights, kaku, tt, style, OrgX, OrgY)

        ' The two widths are each multiplied by 10 m and then summed; for example, FkisoB 300 and
        ' Kisohaba 600 give 3.000 + 6.000 = 9.000.
        tt = Trim(Format(FkisoB / 1000 * 10 + Kisohaba * 10 / 1000, "0.000"))
        y = 80.5
        x = 182 - (mojisize * Len(tt)) / 2
        kaku = 0
        style = "KANJI"
        Titles2(x, y, x + 10, y, Heights, kaku, tt, style, OrgX, OrgY)

        tt = Trim("基礎砕石")
        y = 73
        x = 40 - (3 * Len(tt)) / 2
        kaku = 0
        style = "KANJI"
        Titles2(x, y, x + 10, y, Heights, kaku, tt, style, OrgX, OrgY)

        mojisize = 2
        Heights = mojisize
        tt = Trim("再生クラッシャーラン")
        y = 77
        x = 70 - (2.5 * Len(tt)) / 2
        kaku = 0
        style = "KANJI"
        Titles2(x, y, x + 10, y, Heights, kaku, tt, style, OrgX, OrgY)

        tt = "t=" & Format(Kisoatu, "0")
        y = 73
        x = 70 - (mojisize * Len(tt)) / 2
        kaku = 0
        style = "KANJI"
        Titles2(x, y, x + 10, y, Heights, kaku, tt, style, OrgX, OrgY)

        mojisize = 2.5
        Heights = mojisize
        tt = Trim(Format(Kisohaba / 1000, "0.000") & "×" & Format(10, "0.0"))
        y = 73
        x = 125 - (mojisize * Len(tt)) / 2
        kaku = 0
        style = "KANJI"
        Titles2(x, y, x + 10, y, Heights, kaku, tt, style, OrgX, OrgY)

        tt = Trim("m2")
        y = 73
        x = 169 - (mojisize * Len(tt)) / 2 / 2
        kaku = 0
        style = "KANJI"
        Titles2(x, y, x + 10, y, Heights, kaku, tt, style, OrgX, OrgY)

        tt = Trim(Format(Kisohaba * 10 / 1000, "0.000"))
        y = 73
        x = 182 - (mojisize * Len(tt)) / 2
        kaku = 0
        style = "KANJI"
        Titles2(x, y, x + 10, y, Heights, kaku, tt, style, OrgX, OrgY)
        '側溝　ブロック
        tt = Trim("敷モルタル")
        y = 65.5
        x = 40 - (mojisize * Len(tt)) / 2
        kaku = 0
        style = "KANJI"
        Titles2(x, y, x + 10, y, Heights, kaku, tt, style, OrgX, OrgY)

        tt = "1:3"
        y = 65.6
        x = 70 - (mojisize * Len(tt)) / 2
        kaku = 0
        style = "KANJI"
        Titles2(x, y, x + 10, y, Heights, kaku, tt, style, OrgX, OrgY)

        ' The mortar width here comes from g3, while the block size label further down uses a3 and
        ' c3.
        tt = Trim(Format(g3 * Scal / 1000, "0.000") & "×" & Format(Morutaruatu / 1000, "0.000") & "×" & Format(10, "0.000"))
        y = 65.5
        x = 125 - (mojisize * Len(tt)) / 2
        kaku = 0
        style = "KANJI"
        Titles2(x, y, x + 10, y, Heights, kaku, tt, style, OrgX, OrgY)

        tt = Trim("m3")
        y = 65.5
        x = 169 - (mojisize * Len(tt)) / 2 / 2
        kaku = 0
        style = "KANJI"
        Titles2(x, y, x + 10, y, Heights, kaku, tt, style, OrgX, OrgY)

        tt = Trim(Format(g3 * Scal / 1000 * Morutaruatu / 1000 * 10, "0.000"))
        y = 65.5
        x = 182 - (mojisize * Len(tt)) / 2
        kaku = 0
        style = "KANJI"
        Titles2(x, y, x + 10, y, Heights, kaku, tt, style, OrgX, OrgY)

        tt = Trim("管渠型型側溝")
        y = 58
        x = 40 - (mojisize * Len(tt)) / 2
        kaku = 0
        style = "KANJI"
        Titles2(x, y, x + 10, y, Heights, kaku, tt, style, OrgX, OrgY)

        ' As in Suryo4, Trim removes the leading space that Str adds before each dimension.
        tt = "B" & Trim(Str(a3 * Scal)) & "-H" & Trim(Str(c3 * Scal))
        y = 58
        x = 70 - (mojisize * Len(tt)) / 2
        kaku = 0
        style = "KANJI"
        Titles2(x, y, x + 10, y, Heights, kaku, tt, style, OrgX, OrgY)

        tt = "L=2000"
        y = 58
        x = 125 - (mojisize * Len(tt)) / 2
        kaku = 0
        style = "KANJI"
        Titles2(x, y, x + 10, y, Heights, kaku, tt, style, OrgX, OrgY)

        tt = Trim("個")
        y = 58
        x = 169 - (mojisize * Len(tt)) / 2
        kaku = 0
        style = "KANJI"
        Titles2(x, y, x + 10, y, Heights, kaku, tt, style, OrgX, OrgY)

        tt = "5"
        y = 58
        x = 182 - (mojisize * Len(tt)) / 2
        kaku = 0
        style = "KANJI"
        Titles2(x, y, x + 10, y, Heights, kaku, tt, style, OrgX, OrgY)

        tt = Trim("歩車道縁石基礎砕石")
        y = 50.5
        ' The fixed width 3 is used here too, so the nine characters start at 40 - 13.5 = 26.5 and
        ' extend to the left.
        x = 40 - (3 * Len(tt)) / 2
        kaku = 0
        style = "KANJI"
        Titles2(x, y, x + 10, y, Heights, kaku, tt, style, OrgX, OrgY)

        mojisize = 2
        Heights = mojisize
        tt = Trim("再生クラッシャーラン")
        y = 54.5
        ' The label is drawn 4 units above its row's baseline of 50.5, matching the offset of the
        ' crushed-stone label above, which sits at 77 against 73.
        x = 70 - (2.5 * Len(tt)) / 2
        kaku = 0
        style = "KANJI"
        Titles2(x, y, x + 10, y, Heights, kaku, tt, style, OrgX, OrgY)

        ' The thickness shown is FkisoH, while FkisoB gives the width used in the area below.
        tt = "t=" & Format(FkisoH, "0")
        y = 50.5
        x = 70 - (mojisize * Len(tt)) / 2
        kaku = 0
        style = "KANJI"
        Titles2(x, y, x + 10, y, Heights, kaku, tt, style, OrgX, OrgY)

        mojisize = 2.5
        Heights = mojisize
        tt = Trim(Format(FkisoB / 1000, "0.000") & "×" & Format(10, "0.0"))
        y = 50.5
        x = 125 - (mojisize * Len(tt)) / 2
        kaku = 0
        style = "KANJI"
        Titles2(x, y, x + 10, y, Heights, kaku, tt, style, OrgX, OrgY)

        tt = Trim("m2")
        y = 50.5
        x = 169 - (mojisize * Len(tt)) / 2 / 2
        kaku = 0
        style = "KANJI"
        Titles2(x, y, x + 10, y, Heights, kaku, tt, style, OrgX, OrgY)

        ' Curb base area is FkisoB in metres times 10; for example, 300 gives 3.000.
        tt = Trim(Format(FkisoB * 10 / 1000, "0.000"))
        y = 50.5
        x = 182 - (mojisize * Len(tt)) / 2
        kaku = 0
        style = "KANJI"
        Titles2(x, y, x + 10, y, Heights, kaku, tt, style, OrgX, OrgY)

        tt = Trim("歩車道縁石敷モルタル")
        y = 43
        x = 40 - (mojisize * Len(tt)) / 2
        kaku = 0
        style = "KANJI"
        Titles2(x, y, x + 10, y, Heights, kaku, tt, style, OrgX, OrgY)
        tt = "1:3"
        y = 43
        x = 70 - (mojisize * Len(tt)) / 2
        kaku = 0
        style = "KANJI"
        Titles2(x, y, x + 10, y, Heights, kaku, tt, style, OrgX, OrgY)

        ' The working shows the curb mortar width and height from boxes 5 and 6 to three decimals,
        ' each divided by 1000.
        tt = Trim(Format(FmortB / 1000, "0.000") & "×" & Format(FmortH / 1000, "0.000") & "×" & Format(10, "0.000"))
        y = 43
        x = 125 - (mojisize * Len(tt)) / 2
        kaku = 0
        style = "KANJI"
        Titles2(x, y, x + 10, y, Heights, kaku, tt, style, OrgX, OrgY)

        tt = Trim("m3")
        y = 43
        x = 169 - (mojisize * Len(tt)) / 2 / 2
        kaku = 0
        style = "KANJI"
        Titles2(x, y, x + 10, y, Heights, kaku, tt, style, OrgX, OrgY)

        ' For example, FmortB 300 and FmortH 20 give 0.3*0.02*10 = 0.060.
        tt = Trim(Format(FmortB / 1000 * FmortH / 1000 * 10, "0.000"))
        y = 43
        x = 182 - (mojisize * Len(tt)) / 2
        kaku = 0
        style = "KANJI"
        Titles2(x, y, x + 10, y, Heights, kaku, tt, style, OrgX, OrgY)

        tt = Trim("歩車道縁石")
        y = 35.5
        x = 40 - (mojisize * Len(tt)) / 2
        kaku = 0
        style = "KANJI"
        Titles2(x, y, x + 10, y, Heights, kaku, tt, style, OrgX, OrgY)

        ' The curb specification column is filled from the form field namae, and its centring uses
        ' that string's length as it stands.
        tt = namae
        y = 35.5
        x = 70 - (mojisize * Len(tt)) / 2
        kaku = 0
        style = "KANJI"
        Titles2(x, y, x + 10, y, Heights, kaku, tt, style, OrgX, OrgY)

        tt = "L=600"
        y = 35.5
        x = 125 - (mojisize * Len(tt)) / 2
        kaku = 0
        style = "KANJI"
        Titles2(x, y, x + 10, y, Heights, kaku, tt, style, OrgX, OrgY)

        tt = Trim("個")
        y = 35.5
        x = 169 - (mojisize * Len(tt)) / 2
        kaku = 0
        style = "KANJI"
        Titles2(x, y, x + 10, y, Heights, kaku, tt, style, OrgX, OrgY)

        ' This curb count is fixed text and does not change with any input.
        tt = "16.5"
        y = 35.5
        x = 182 - (mojisize * Len(tt)) / 2
        kaku = 0
        style = "KANJI"
        Titles2(x, y, x + 10, y, Heights, kaku, tt, style, OrgX, OrgY)
    End Sub
End Class
