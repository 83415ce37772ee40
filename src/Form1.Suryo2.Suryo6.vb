' Writes the text of a "materials per 10.0 m" quantity table into the drawing for two structures:
' Suryo2 for a U-shaped side ditch and Suryo6 for a box culvert on a concrete base. Each method
' reads the dimension text boxes through Val into shared fields, then places every cell with
' Titles2 on a fixed grid. Item, specification, formula, unit and quantity are centred on x = 40,
' 70, 125, 169 and 182, and rows step down by 7.5 from y = 80.5. Quantities turn millimetre inputs
' into metres over a 10 m length. Text height passes through the shared mojisize and Heights
' fields, so each call uses whatever size was set last.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System
Imports System.Drawing.Printing
Imports Microsoft.JScript


Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Draws rows for base levelling, crushed-stone base, bedding mortar and ditch units; g1, a1,
    ''' c1 and Scal are read here but not set in this method, so they must already hold values.
    ''' </summary>
    Sub Suryo2()
        layer0("D-MTR-MTXT")
        Call org(0.0#, 0.0#)
        mojisize = 2.5
        Heights = mojisize
        ' Val reads the leading number of the box text and returns 0 for empty or non-numeric
        ' text, so a blank box yields 0.000 quantities rather than an error; "650mm" reads as 650.
        Kisoatu = Val(TextBox1.Text)
        Kisohaba = Val(TextBox2.Text)
        Morutaruatu = Val(TextBox3.Text)

        mojisize = 2.5
        Heights = mojisize
        Dim t As String
        t = "材料　10.0m当り"
        Dim px, py As Double
        py = 95.5
        px = 165
        kaku = 0.0#
        style = "KANJI"
        ' The heading is anchored at a fixed x = 165 rather than centred; as in every call here,
        ' the second point lies 10 to the right on the same y, with angle kaku zero.
        Titles2(px, py, px + 10, py, Heights, kaku, t, style, OrgX, OrgY)

        t = Trim("基面整正")
        py = 80.5
        ' Centring assumes each character is mojisize wide: "基面整正" has 4 characters, so px = 40 -
        ' 2.5*4/2 = 35 and the text spans 35 to 45 around column 70's neighbour at 40.
        px = 40 - mojisize * Len(t) / 2
        kaku = 0.0#
        style = "KANJI"
        Titles2(px, py, px + 10, py, Heights, kaku, t, style, OrgX, OrgY)

        ' An empty string has Len 0, so px is exactly 70 and this row's specification cell is
        ' drawn with no text.
        t = ""
        py = 80.5
        px = 70 - mojisize * Len(t) / 2
        kaku = 0.0#
        style = "KANJI"
        Titles2(px, py, px + 10, py, Heights, kaku, t, style, OrgX, OrgY)

        ' The formula shows the width to three decimals, like the quantity: a 650 mm width shows
        ' 0.650 and the quantity reads 6.500.
        t = Trim(Format(Kisohaba / 1000, "0.000") & "×" & Format(10.0#, "0.0"))
        py = 80.5
        px = 125 - mojisize * Len(t) / 2
        kaku = 0.0#
        style = "KANJI"
        Titles2(px, py, px + 10, py, Heights, kaku, t, style, OrgX, OrgY)

        t = Trim("m2")
        py = 80.5
        px = 169 - mojisize * Len(t) / 2
        kaku = 0.0#
        style = "KANJI"
        Titles2(px, py, px + 10, py, Heights, kaku, t, style, OrgX, OrgY)

        ' Area of a 10 m strip is the width in millimetres times 10 over 1000; this must stay
        ' equal to the product shown in the formula cell at x = 125.
        t = Trim(Format(Kisohaba * 10 / 1000, "0.000"))
        py = 80.5
        px = 182 - mojisize * Len(t) / 2
        kaku = 0.0#
        style = "KANJI"
        Titles2(px, py, px + 10, py, Heights, kaku, t, style, OrgX, OrgY)

        t = Trim("基礎砕石")
        py = 73.0#
        ' This label is centred with a fixed 3 per character rather than mojisize, so 4 characters
        ' give px = 40 - 6 = 34.
        px = 40 - 3 * Len(t) / 2
        kaku = 0.0#
        style = "KANJI"
        Titles2(px, py, px + 10, py, Heights, kaku, t, style, OrgX, OrgY)

        ' Height drops to 2.0 for the two-line specification cell; Heights must follow mojisize
        ' because Titles2 receives Heights, and the size stays 2.0 until reset below.
        mojisize = 2.0#
        Heights = mojisize
        t = Trim("再生クラッシャーラン")
        ' The material name sits at y = 77, above the thickness text at 73, stacking two lines in
        ' one cell.
        py = 77.0#
        ' Centred with 2.5 per character while drawn at 2.0: 10 characters give px = 70 - 12.5 =
        ' 57.5.
        px = 70 - 2.5 * Len(t) / 2
        kaku = 0.0#
        style = "KANJI"
        Titles2(px, py, px + 10, py, Heights, kaku, t, style, OrgX, OrgY)

        ' Format with "0" rounds the thickness to a whole number, so 150.4 shows as t=150.
        t = "t=" & Format(Kisoatu, "0")
        py = 73.0#
        px = 70 - mojisize * Len(t) / 2
        kaku = 0.0#
        style = "KANJI"
        Titles2(px, py, px + 10, py, Heights, kaku, t, style, OrgX, OrgY)

        ' Back to 2.5 for the remaining cells; moving this reset would leave later rows at 2.0.
        mojisize = 2.5
        Heights = mojisize
        t = Trim(Format(Kisohaba / 1000, "0.000") & "×" & Format(10.0#, "0.0"))
        py = 73.0#
        px = 125 - mojisize * Len(t) / 2
        kaku = 0.0#
        style = "KANJI"
        Titles2(px, py, px + 10, py, Heights, kaku, t, style, OrgX, OrgY)

        t = Trim("m2")
        py = 73.0#
        px = 169 - mojisize * Len(t) / 2
        kaku = 0.0#
        style = "KANJI"
        Titles2(px, py, px + 10, py, Heights, kaku, t, style, OrgX, OrgY)

        t = Trim(Format(Kisohaba * 10 / 1000, "0.000"))
        py = 73.0#
        px = 182 - mojisize * Len(t) / 2
        kaku = 0.0#
        style = "KANJI"
        Titles2(px, py, px + 10, py, Heights, kaku, t, style, OrgX, OrgY)

        t = Trim("敷モルタル")
        py = 65.5
        px = 40 - mojisize * Len(t) / 2
        kaku = 0.0#
        style = "KANJI"
        Titles2(px, py, px + 10, py, Heights, kaku, t, style, OrgX, OrgY)

        t = "1:3"
        ' The mix-ratio text sits at y = 65.6, a tenth above the other cells of its row.
        py = 65.6#
        px = 70 - mojisize * Len(t) / 2
        kaku = 0.0#
        style = "KANJI"
        Titles2(px, py, px + 10, py, Heights, kaku, t, style, OrgX, OrgY)

        ' Mortar volume formula: width g1*Scal and thickness Morutaruatu, both converted from
        ' millimetres to metres, times 10.000 m.
        t = Trim(Format(g1 * Scal / 1000, "0.000") _
                                & "×" & Format(Morutaruatu / 1000, "0.000") _
                                & "×" & Format(10.0#, "0.000"))
        py = 65.5
        px = 125 - mojisize * Len(t) / 2
        kaku = 0.0#
        style = "KANJI"
        Titles2(px, py, px + 10, py, Heights, kaku, t, style, OrgX, OrgY)

        t = Trim("m3")
        py = 65.5
        px = 169 - mojisize * Len(t) / 2
        kaku = 0.0#
        style = "KANJI"
        Titles2(px, py, px + 10, py, Heights, kaku, t, style, OrgX, OrgY)

        ' Same product as the formula: with g1*Scal = 400 and Morutaruatu = 20, 0.4 × 0.02 × 10
        ' gives 0.080 m3.
        t = Trim(Format(g1 * Scal / 1000 * Morutaruatu / 1000 * 10, "0.000"))
        py = 65.5
        px = 182 - mojisize * Len(t) / 2
        kaku = 0.0#
        style = "KANJI"
        Titles2(px, py, px + 10, py, Heights, kaku, t, style, OrgX, OrgY)


        t = Trim("U型側溝")
        py = 58.0#
        px = 40 - mojisize * Len(t) / 2
        kaku = 0.0#
        style = "KANJI"
        Titles2(px, py, px + 10, py, Heights, kaku, t, style, OrgX, OrgY)

        ' Str puts a leading space before non-negative numbers, so each part is trimmed; a1*Scal =
        ' 300 and c1*Scal = 300 give B300-H300.
        t = "B" & Trim(Str(a1 * Scal)) & "-H" & Trim(Str(c1 * Scal))
        py = 58.0#
        px = 70 - mojisize * Len(t) / 2
        kaku = 0.0#
        style = "KANJI"
        Titles2(px, py, px + 10, py, Heights, kaku, t, style, OrgX, OrgY)

        ' The unit length and the count of 5 below are fixed text, not derived from any input; 5
        ' units of 2000 make up 10 m.
        t = "L=2000"
        py = 58.0#
        px = 125 - mojisize * Len(t) / 2
        kaku = 0.0#
        style = "KANJI"
        Titles2(px, py, px + 10, py, Heights, kaku, t, style, OrgX, OrgY)

        t = Trim("個")
        py = 58.0#
        px = 169 - mojisize * Len(t) / 2
        kaku = 0.0#
        style = "KANJI"
        Titles2(px, py, px + 10, py, Heights, kaku, t, style, OrgX, OrgY)

        t = "5"
        py = 58.0#
        px = 182 - mojisize * Len(t) / 2
        kaku = 0.0#
        style = "KANJI"
        Titles2(px, py, px + 10, py, Heights, kaku, t, style, OrgX, OrgY)


    End Sub
    ''' <summary>
    ''' Builds the same first three rows as Suryo2, with b11 in place of g1 for the mortar width,
    ''' then adds base concrete, formwork and box culvert rows using the concrete width and height
    ''' from TextBox11 and TextBox12.
    ''' </summary>
    Sub Suryo6()
        Call org(0.0#, 0.0#)
        mojisize = 2.5
        Heights = mojisize
        Kisoatu = Val(TextBox1.Text)
        Kisohaba = Val(TextBox2.Text)
        Morutaruatu = Val(TextBox3.Text)
        KisoConB = Val(TextBox11.Text)
        KisoConH = Val(TextBox12.Text)
        ' Here the layer call follows the field reads, while Suryo2 makes it first; in both it
        ' precedes every Titles2 call.
        layer0("D-MTR-MTXT")
        mojisize = 2.5
        Heights = mojisize
        Dim t As String
        t = "材料　10.0m当り"
        Dim px, py As Double
        py = 95.5
        px = 165
        kaku = 0.0#
        style = "KANJI"
        Titles2(px, py, px + 10, py, Heights, kaku, t, style, OrgX, OrgY)

        t = Trim("基面整正")
        py = 80.5
        px = 40 - mojisize * Len(t) / 2
        kaku = 0.0#
        style = "KANJI"
        Titles2(px, py, px + 10, py, Heights, kaku, t, style, OrgX, OrgY)

        t = ""
        py = 80.5
        px = 70 - mojisize * Len(t) / 2
        kaku = 0.0#
        style = "KANJI"
        Titles2(px, py, px + 10, py, Heights, kaku, t, style, OrgX, OrgY)

        t = Trim(Format(Kisohaba / 1000, "0.000") & "×" & Format(10.0#, "0.0"))
        py = 80.5
        px = 125 - mojisize * Len(t) / 2
        kaku = 0.0#
        style = "KANJI"
        Titles2(px, py, px + 10, py, Heights, kaku, t, style, OrgX, OrgY)

        t = Trim("m2")
        py = 80.5
        px = 169 - mojisize * Len(t) / 2
        kaku = 0.0#
        style = "KANJI"
        Titles2(px, py, px + 10, py, Heights, kaku, t, style, OrgX, OrgY)

        t = Trim(Format(Kisohaba * 10 / 1000, "0.000"))
        py = 80.5
        px = 182 - mojisize * Len(t) / 2
        kaku = 0.0#
        style = "KANJI"
        Titles2(px, py, px + 10, py, Heights, kaku, t, style, OrgX, OrgY)

        t = Trim("基礎砕石")
        py = 73.0#
        px = 40 - 3 * Len(t) / 2
        kaku = 0.0#
        style = "KANJI"
        Titles2(px, py, px + 10, py, Heights, kaku, t, style, OrgX, OrgY)

        mojisize = 2.0#
        Heights = mojisize
        t = Trim("再生クラッシャーラン")
        py = 77.0#
        px = 70 - 2.5 * Len(t) / 2
        kaku = 0.0#
        style = "KANJI"
        Titles2(px, py, px + 10, py, Heights, kaku, t, style, OrgX, OrgY)

        t = "t=" & Format(Kisoatu, "0")
        py = 73.0#
        px = 70 - mojisize * Len(t) / 2
        kaku = 0.0#
        style = "KANJI"
        Titles2(px, py, px + 10, py, Heights, kaku, t, style, OrgX, OrgY)

        mojisize = 2.5
        Heights = mojisize
        t = Trim(Format(Kisohaba / 1000, "0.000") & "×" & Format(10.0#, "0.0"))
        py = 73.0#
        px = 125 - mojisize * Len(t) / 2
        kaku = 0.0#
        style = "KANJI"
        Titles2(px, py, px + 10, py, Heights, kaku, t, style, OrgX, OrgY)

        t = Trim("m2")
        py = 73.0#
        px = 169 - mojisize * Len(t) / 2
        kaku = 0.0#
        style = "KANJI"
        Titles2(px, py, px + 10, py, Heights, kaku, t, style, OrgX, OrgY)

        t = Trim(Format(Kisohaba * 10 / 1000, "0.000"))
        py = 73.0#
        px = 182 - mojisize * Len(t) / 2
        kaku = 0.0#
        style = "KANJI"
        Titles2(px, py, px + 10, py, Heights, kaku, t, style, OrgX, OrgY)

        t = Trim("敷モルタル")
        py = 65.5
        px = 40 - mojisize * Len(t) / 2
        kaku = 0.0#
        style = "KANJI"
        Titles2(px, py, px + 10, py, Heights, kaku, t, style, OrgX, OrgY)

        t = "1:3"
        py = 65.6#
        px = 70 - mojisize * Len(t) / 2
        kaku = 0.0#
        style = "KANJI"
        Titles2(px, py, px + 10, py, Heights, kaku, t, style, OrgX, OrgY)

        t = Trim(Format(b11 * Scal / 1000, "0.000") _
                                & "×" & Format(Morutaruatu / 1000, "0.000") _
                                & "×" & Format(10.0#, "0.000"))
        py = 65.5
        px = 125 - mojisize * Len(t) / 2
        kaku = 0.0#
        style = "KANJI"
        Titles2(px, py, px + 10, py, Heights, kaku, t, style, OrgX, OrgY)

        t = Trim("m3")
        py = 65.5
        px = 169 - mojisize * Len(t) / 2
        kaku = 0.0#
        style = "KANJI"
        Titles2(px, py, px + 10, py, Heights, kaku, t, style, OrgX, OrgY)

        t = Trim(Format(b11 * Scal / 1000 * Morutaruatu / 1000 * 10, "0.000"))
        py = 65.5
        px = 182 - mojisize * Len(t) / 2
        kaku = 0.0#
        style = "KANJI"
        Titles2(px, py, px + 10, py, Heights, kaku, t, style, OrgX, OrgY)

        t = Trim("基礎コンクリート")
        py = 58.0#
        px = 40 - mojisize * Len(t) / 2
        kaku = 0.0#
        style = "KANJI"
        Titles2(px, py, px + 10, py, Heights, kaku, t, style, OrgX, OrgY)

        t = "σck=18N/mm2"
        py = 58.0#
        ' This cell halves the usual centring offset: 11 characters give px = 70 - 2.5*11/4 =
        ' 63.125 instead of 56.25.
        px = 70 - mojisize * Len(t) / 2 / 2
        kaku = 0.0#
        style = "KANJI"
        Titles2(px, py, px + 10, py, Heights, kaku, t, style, OrgX, OrgY)

        ' Concrete section KisoConB by KisoConH in millimetres over 10 m: 500 and 100 show as
        ' 0.500×0.100×10.000.
        t = Trim(Format(KisoConB / 1000, "0.000") _
                        & "×" & Format(KisoConH / 1000, "0.000") _
                        & "×" & Format(10.0#, "0.000"))
        py = 58.0#
        px = 125 - mojisize * Len(t) / 2
        kaku = 0.0#
        style = "KANJI"
        Titles2(px, py, px + 10, py, Heights, kaku, t, style, OrgX, OrgY)

        t = Trim("m3")
        py = 58.0#
        px = 169 - mojisize * Len(t) / 2
        kaku = 0.0#
        style = "KANJI"
        Titles2(px, py, px + 10, py, Heights, kaku, t, style, OrgX, OrgY)

        ' Volume from the same values: 0.5 × 0.1 × 10 = 0.500 m3, matching the formula cell.
        t = Trim(Format(KisoConB / 1000 * KisoConH / 1000 * 10, "0.000"))
        py = 58.0#
        px = 182 - mojisize * Len(t) / 2
        kaku = 0.0#
        style = "KANJI"
        Titles2(px, py, px + 10, py, Heights, kaku, t, style, OrgX, OrgY)

        t = Trim("型　　枠")
        py = 50.5
        px = 40 - mojisize * Len(t) / 2
        kaku = 0.0#
        style = "KANJI"
        Titles2(px, py, px + 10, py, Heights, kaku, t, style, OrgX, OrgY)

        t = "簡易型枠"
        py = 50.5
        px = 70 - mojisize * Len(t) / 2
        kaku = 0.0#
        style = "KANJI"
        Titles2(px, py, px + 10, py, Heights, kaku, t, style, OrgX, OrgY)

        ' Formwork area counts two side faces of height KisoConH over 10 m, shown as height ×
        ' 2.000 × 10.000.
        t = Trim(Format(KisoConH / 1000, "0.000") _
                                & "×" & Format(2.0#, "0.000") _
                                & "×" & Format(10.0#, "0.000"))
        py = 50.5
        px = 125 - mojisize * Len(t) / 2
        kaku = 0.0#
        style = "KANJI"
        Titles2(px, py, px + 10, py, Heights, kaku, t, style, OrgX, OrgY)

        t = Trim("m2")
        py = 50.5
        px = 169 - mojisize * Len(t) / 2
        kaku = 0.0#
        style = "KANJI"
        Titles2(px, py, px + 10, py, Heights, kaku, t, style, OrgX, OrgY)

        ' With KisoConH = 100, 2 × 0.1 × 10 gives 2.000 m2; the factor 2 must match the 2.000
        ' shown in the formula.
        t = Trim(Format(2 * KisoConH / 1000 * 10, "0.000"))
        py = 50.5
        px = 182 - mojisize * Len(t) / 2
        kaku = 0.0#
        style = "KANJI"
        Titles2(px, py, px + 10, py, Heights, kaku, t, style, OrgX, OrgY)

        t = Trim("ボックスカルバート")
        py = 43.0
        px = 40 - mojisize * Len(t) / 2
        kaku = 0.0#
        style = "KANJI"
        Titles2(px, py, px + 10, py, Heights, kaku, t, style, OrgX, OrgY)

        ' B and H are trimmed as in the ditch label, but centred with the same halved offset as
        ' the concrete strength text.
        t = "B" & Trim(Str(b1 * Scal)) & "-H" & Trim(Str(h1 * Scal))
        py = 43.0
        px = 70 - mojisize * Len(t) / 2 / 2
        kaku = 0.0#
        style = "KANJI"
        Titles2(px, py, px + 10, py, Heights, kaku, t, style, OrgX, OrgY)

        ' Str is not trimmed here, so a positive length keeps its leading space, as in "L= 2000",
        ' and that space counts in Len when centring.
        t = "L=" & Str(L1 * Scal)
        py = 43.0
        px = 125 - mojisize * Len(t) / 2
        kaku = 0.0#
        style = "KANJI"
        Titles2(px, py, px + 10, py, Heights, kaku, t, style, OrgX, OrgY)

        t = Trim("個")
        py = 43.0
        px = 169 - mojisize * Len(t) / 2
        kaku = 0.0#
        style = "KANJI"
        Titles2(px, py, px + 10, py, Heights, kaku, t, style, OrgX, OrgY)

        ' Units per 10 m, rounded to one decimal: L1*Scal = 2000 gives 5 and 1500 gives 6.7; the /
        ' operator divides in Double, so a zero length yields infinity instead of raising an
        ' error.
        t = Str(Math.Round(10 / (L1 * Scal / 1000), 1))
        py = 43.0
        px = 182 - mojisize * Len(t) / 2
        kaku = 0.0#
        style = "KANJI"
        Titles2(px, py, px + 10, py, Heights, kaku, t, style, OrgX, OrgY)

    End Sub
End Class
