' Draws the text of two per-10.0 m quantity sheets on the drawing. Suryo7 fills a material table
' and a rebar table for a pipe culvert from its arguments and form fields. Suryo3 fills a material
' table for a lidded side ditch from three text boxes. Every cell follows the same steps: set
' ClipString, Ys, Xs, kaku and style, then call Titles2 with a start point, a point 10 to the
' right, the height Heights and the origin OrgX, OrgY. Cells are centred on fixed columns (40
' item, 70 spec, 125 working, 169 unit, 182 quantity) by subtracting half an estimated width, a
' per-character size times Len. Heights is copied from the shared mojisize, so both must be set
' before the Titles2 calls they are meant for.
Imports VB = Microsoft.VisualBasic
Imports Microsoft.Win32
Imports JRCAD_API
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region " 変数定義 "
    '---------------------------------------------------------------------------------------------
    '
    '   変数を定義します。
    '
    '---------------------------------------------------------------------------------------------

    'R1鉄筋

    'R2鉄筋

    'R3鉄筋

    ' 敷砕石

#End Region

#Region " 数量　Suryo7 "
    '---------------------------------------------------------------------------------------------
    '
    '   数量
    '
    '---------------------------------------------------------------------------------------------
    Public Sub Suryo7(ByVal Kisoatu, ByVal Kisohaba, ByVal Morutaruatu, ByVal conc, ByVal waku, ByVal kansu)
        ' Only the widths and finished quantities come in as untyped arguments. The culvert
        ' diameter d1, the thickness source h44, the scale Scal and the rebar fields R1d1 to R3w1
        ' and total1 are read from class-level state, so they must be filled before this is
        ' called.
        Dim ClipString As String
        Dim Xs As Double
        Dim Ys As Double

        org(0, 0)
        '１行目
        layer0("D-MTR-MTXT")
        mojisize = 2.5
        Heights = mojisize
        ClipString = "材料　10.0m当り"
        Ys = 110.5
        ' Both table titles use Xs as a plain left start with no centring, unlike the cells below.
        Xs = 165
        kaku = 0
        style = "KANJI"
        Titles2(Xs, Ys, Xs + 10, Ys, Heights, kaku, ClipString, style, OrgX, OrgY)

        '材料表
        mojisize = 2.5
        Heights = mojisize
        ClipString = "材料表"
        Ys = 110.5
        Xs = 30
        kaku = 0
        style = "KANJI"
        Titles2(Xs, Ys, Xs + 10, Ys, Heights, kaku, ClipString, style, OrgX, OrgY)
        '2段目

        ClipString = Trim$("基面整正")
        Ys = 95.5
        ' Item names in column 40 are centred with a fixed 3 per character, not mojisize, so the
        ' four-character name starts at 40 - 6 = 34.
        Xs = 40 - 3 * Len(ClipString) / 2
        kaku = 0
        style = "KANJI"
        Titles2(Xs, Ys, Xs + 10, Ys, Heights, kaku, ClipString, style, OrgX, OrgY)

        ' The spec cell of this row is empty; Len gives 0, so Xs is exactly 70 and Titles2 is
        ' still called.
        ClipString = ""
        Ys = 95.5
        Xs = 70 - mojisize * Len(ClipString) / 2
        kaku = 0
        style = "KANJI"
        Titles2(Xs, Ys, Xs + 10, Ys, Heights, kaku, ClipString, style, OrgX, OrgY)

        ' The width is converted from mm to m and shown to three decimals like the quantity, so
        ' 1234 mm shows "1.234×10.0" beside 12.340.
        ClipString = Trim$(Format(Kisohaba / 1000, "0.000") + "×" + Format(10, "0.0"))
        Ys = 95.5
        Xs = 125 - mojisize * Len(ClipString) / 2
        kaku = 0
        style = "KANJI"
        Titles2(Xs, Ys, Xs + 10, Ys, Heights, kaku, ClipString, style, OrgX, OrgY)

        ClipString = Trim$("m2")
        Ys = 95.5
        ' Unit cells halve the half-width a second time, so "m2" starts at 169 - (2.5 × 2 / 2) / 2
        ' = 167.75.
        Xs = 169 - (mojisize * Len(ClipString) / 2) / 2
        kaku = 0
        style = "KANJI"
        Titles2(Xs, Ys, Xs + 10, Ys, Heights, kaku, ClipString, style, OrgX, OrgY)

        ' Area per 10.0 m is the width in mm times 10 divided by 1000, giving m2: Kisohaba 1200
        ' gives 12.000, matching the working text beside it.
        ClipString = Trim$(Format((Kisohaba * 10.0) / 1000, "0.000"))
        Ys = 95.5
        ' Quantities are centred on 182; "12.000" has six characters, so it starts at 182 - 7.5 =
        ' 174.5.
        Xs = 182 - mojisize * Len(ClipString) / 2
        kaku = 0
        style = "KANJI"
        Titles2(Xs, Ys, Xs + 10, Ys, Heights, kaku, ClipString, style, OrgX, OrgY)


        '基礎砕石
        ClipString = Trim$("基礎砕石")
        Ys = 88
        Xs = 40 - 3 * Len(ClipString) / 2
        kaku = 0
        style = "KANJI"
        Titles2(Xs, Ys, Xs + 10, Ys, Heights, kaku, ClipString, style, OrgX, OrgY)

        ' The crushed-stone spec lines use height 2.0. Titles2 receives Heights, not mojisize, so
        ' Heights must be copied again after each change.
        mojisize = 2.0
        Heights = mojisize
        '再生クラッシャーラン
        ClipString = Trim$("再生クラッシャーラン")
        Ys = 92.0
        ' Centring still uses 2.5 per character while the text is 2.0 high, so the ten-character
        ' name starts at 70 - 12.5 = 57.5. It sits at 92, above the thickness line at 88, making a
        ' two-line spec cell.
        Xs = 70 - ((2.5) * Len(ClipString)) / 2
        kaku = 0
        style = "KANJI"
        Titles2(Xs, Ys, Xs + 10, Ys, Heights, kaku, ClipString, style, OrgX, OrgY)

        ' The thickness comes from h44 times Scal, rounded to a whole number by the "0" format. It
        ' does not come from the Kisoatu argument.
        ClipString = "t=" + Format((h44 * Scal), "0")
        Ys = 88
        Xs = 70 - mojisize * Len(ClipString) / 2
        kaku = 0
        style = "KANJI"
        Titles2(Xs, Ys, Xs + 10, Ys, Heights, kaku, ClipString, style, OrgX, OrgY)


        ' Height goes back to 2.5 for the rest of the sheet; without this reset every later row
        ' would be drawn at 2.0.
        mojisize = 2.5
        Heights = mojisize
        ' Crushed stone repeats the same width × 10.0 working and area as the base levelling row.
        ClipString = Trim$(Format(Kisohaba / 1000, "0.000") + "×" + Format(10, "0.0"))
        Ys = 88
        Xs = 125 - mojisize * Len(ClipString) / 2
        kaku = 0
        style = "KANJI"
        Titles2(Xs, Ys, Xs + 10, Ys, Heights, kaku, ClipString, style, OrgX, OrgY)

        ClipString = Trim$("m2")
        Ys = 88
        Xs = 169 - (mojisize * Len(ClipString) / 2) / 2
        kaku = 0
        style = "KANJI"
        Titles2(Xs, Ys, Xs + 10, Ys, Heights, kaku, ClipString, style, OrgX, OrgY)

        ClipString = Trim$(Format((Kisohaba * 10.0) / 1000, "0.000"))
        Ys = 88
        Xs = 182 - mojisize * Len(ClipString) / 2
        kaku = 0
        style = "KANJI"
        Titles2(Xs, Ys, Xs + 10, Ys, Heights, kaku, ClipString, style, OrgX, OrgY)


        '型枠
        ClipString = Trim$("型　　枠")
        Ys = 80.5
        Xs = 40 - 3 * Len(ClipString) / 2
        kaku = 0
        style = "KANJI"
        Titles2(Xs, Ys, Xs + 10, Ys, Heights, kaku, ClipString, style, OrgX, OrgY)

        ClipString = "小型構造物Ⅰ"
        Ys = 80.6
        Xs = 70 - mojisize * Len(ClipString) / 2
        kaku = 0
        style = "KANJI"
        Titles2(Xs, Ys, Xs + 10, Ys, Heights, kaku, ClipString, style, OrgX, OrgY)

        ' Formwork and concrete take their quantities ready-made from the waku and conc arguments,
        ' so their working column shows only fixed source text.
        ClipString = "土木構造物標準図より"
        Ys = 80.5
        Xs = 125 - mojisize * Len(ClipString) / 2
        kaku = 0
        style = "KANJI"
        Titles2(Xs, Ys, Xs + 10, Ys, Heights, kaku, ClipString, style, OrgX, OrgY)

        ClipString = Trim$("m2")
        Ys = 80.5
        Xs = 169 - (mojisize * Len(ClipString) / 2) / 2
        kaku = 0
        style = "KANJI"
        Titles2(Xs, Ys, Xs + 10, Ys, Heights, kaku, ClipString, style, OrgX, OrgY)

        ClipString = Trim$(Format(waku, "0.000"))
        Ys = 80.5
        Xs = 182 - mojisize * Len(ClipString) / 2
        kaku = 0
        style = "KANJI"
        Titles2(Xs, Ys, Xs + 10, Ys, Heights, kaku, ClipString, style, OrgX, OrgY)

        'コンクリート
        ClipString = Trim$("コンクリート")
        Ys = 73.0
        Xs = 40 - 3 * Len(ClipString) / 2
        kaku = 0
        style = "KANJI"
        Titles2(Xs, Ys, Xs + 10, Ys, Heights, kaku, ClipString, style, OrgX, OrgY)

        ClipString = "σck=18N/mm2"
        Ys = 73.0
        ' The extra /2 centres this 11-character strength label on a quarter width: 70 - 2.5 × 11
        ' / 4 = 63.125.
        Xs = 70 - mojisize * Len(ClipString) / 2 / 2
        kaku = 0
        style = "KANJI"
        Titles2(Xs, Ys, Xs + 10, Ys, Heights, kaku, ClipString, style, OrgX, OrgY)

        ClipString = "土木構造物標準図より"
        Ys = 73.0
        Xs = 125 - mojisize * Len(ClipString) / 2
        kaku = 0
        style = "KANJI"
        Titles2(Xs, Ys, Xs + 10, Ys, Heights, kaku, ClipString, style, OrgX, OrgY)

        ClipString = Trim$("m3")
        Ys = 73.0
        Xs = 169 - (mojisize * Len(ClipString) / 2) / 2
        kaku = 0
        style = "KANJI"
        Titles2(Xs, Ys, Xs + 10, Ys, Heights, kaku, ClipString, style, OrgX, OrgY)

        ClipString = Trim$(Format(conc, "0.000"))
        Ys = 73.0
        Xs = 182 - mojisize * Len(ClipString) / 2
        kaku = 0
        style = "KANJI"
        Titles2(Xs, Ys, Xs + 10, Ys, Heights, kaku, ClipString, style, OrgX, OrgY)


        'パイプカルバート
        ClipString = Trim$("パイプカルバート")
        Ys = 65.5
        ' Unlike the other item names, this one is centred with mojisize: eight characters give 40
        ' - 10 = 30.
        Xs = 40 - mojisize * Len(ClipString) / 2
        kaku = 0
        style = "KANJI"
        Titles2(Xs, Ys, Xs + 10, Ys, Heights, kaku, ClipString, style, OrgX, OrgY)

        ' Str puts a leading space before a non-negative number, and Trim$ removes it so the value
        ' follows φ directly. For example, d1 × Scal = 600 gives "φ600".
        ClipString = "φ" + Trim$(Str(d1 * Scal))
        Ys = 65.5
        Xs = 70 - mojisize * Len(ClipString) / 2
        kaku = 0
        style = "KANJI"
        Titles2(Xs, Ys, Xs + 10, Ys, Heights, kaku, ClipString, style, OrgX, OrgY)

        ClipString = "土木構造物標準図より"
        Ys = 65.5
        Xs = 125 - mojisize * Len(ClipString) / 2
        kaku = 0
        style = "KANJI"
        Titles2(Xs, Ys, Xs + 10, Ys, Heights, kaku, ClipString, style, OrgX, OrgY)

        ClipString = Trim$("本")
        Ys = 65.5
        ' The count unit uses the plain half-width, so "本" starts at 169 - 1.25 = 167.75, the same
        ' point the halved formula gives "m2".
        Xs = 169 - mojisize * Len(ClipString) / 2
        kaku = 0
        style = "KANJI"
        Titles2(Xs, Ys, Xs + 10, Ys, Heights, kaku, ClipString, style, OrgX, OrgY)

        ' The pipe count is printed with three decimals, like the other quantities.
        ClipString = Trim$(Format(kansu, "0.000"))
        Ys = 65.5
        Xs = 182 - mojisize * Len(ClipString) / 2
        kaku = 0
        style = "KANJI"
        Titles2(Xs, Ys, Xs + 10, Ys, Heights, kaku, ClipString, style, OrgX, OrgY)


        '-------------------------------------------------------------------------------------
        '鉄筋表　
        '-------------------------------------------------------------------------------------
        mojisize = 2.5
        Heights = mojisize

        ClipString = "鉄筋表"
        Ys = 57.5
        Xs = 30
        kaku = 0
        style = "KANJI"
        Titles2(Xs, Ys, Xs + 10, Ys, Heights, kaku, ClipString, style, OrgX, OrgY)

        'R1 - 記号
        ClipString = "R1"
        Ys = 42.5
        ' Rebar rows sit at 42.5, 35 and 27.5. Their columns are centred on 30 (mark), 45
        ' (diameter text), 60 (count), 82.5 (length), 117.5, 147.5 and 180.5 (direction).
        Xs = 30 - mojisize * Len(ClipString) / 2
        kaku = 0
        style = "KANJI"
        Titles2(Xs, Ys, Xs + 10, Ys, Heights, kaku, ClipString, style, OrgX, OrgY)

        'R1 - アスキー(D)
        ClipString = R1d1
        ' The diameter text is drawn as stored in R1d1, with no formatting.
        Ys = 42.5
        Xs = 45 - mojisize * Len(ClipString) / 2
        kaku = 0
        style = "KANJI"
        Titles2(Xs, Ys, Xs + 10, Ys, Heights, kaku, ClipString, style, OrgX, OrgY)

        'R1 - H1 - 本数
        ClipString = Str(R1h1)
        ' Str keeps its leading space for non-negative values and nothing trims it, so the space
        ' counts in Len. R1h1 = 12 gives " 12", three characters, starting at 60 - 3.75 = 56.25.
        Ys = 42.5
        Xs = 60 - mojisize * Len(ClipString) / 2
        kaku = 0
        style = "KANJI"
        Titles2(Xs, Ys, Xs + 10, Ys, Heights, kaku, ClipString, style, OrgX, OrgY)

        'R1 - 1000
        ClipString = Str(1000)
        ' R1's length cell is the fixed value 1000, not a field. Str(1000) is " 1000", five
        ' characters, so it starts at 82.5 - 6.25 = 76.25.
        Ys = 42.5
        Xs = 82.5 - mojisize * Len(ClipString) / 2
        kaku = 0
        style = "KANJI"
        Titles2(Xs, Ys, Xs + 10, Ys, Heights, kaku, ClipString, style, OrgX, OrgY)

        'R1 - T1
        ClipString = Str(R1t1)
        Ys = 42.5
        Xs = 117.5 - mojisize * Len(ClipString) / 2
        kaku = 0
        style = "KANJI"
        Titles2(Xs, Ys, Xs + 10, Ys, Heights, kaku, ClipString, style, OrgX, OrgY)
        'R1 W1
        ClipString = Str(R1w1)
        Ys = 42.5
        Xs = 147.5 - mojisize * Len(ClipString) / 2
        kaku = 0
        style = "KANJI"
        Titles2(Xs, Ys, Xs + 10, Ys, Heights, kaku, ClipString, style, OrgX, OrgY)

        '縦方向
        ClipString = "縦方向"
        ' The direction text is fixed per row: R1 and R3 get 縦方向 and R2 gets 横方向, whatever the bar
        ' data holds.
        Ys = 42.5
        Xs = 180.5 - mojisize * Len(ClipString) / 2
        kaku = 0
        style = "KANJI"
        Titles2(Xs, Ys, Xs + 10, Ys, Heights, kaku, ClipString, style, OrgX, OrgY)

        'R2 - 記号
        ClipString = "R2"
        Ys = 35
        Xs = 30 - mojisize * Len(ClipString) / 2
        kaku = 0
        style = "KANJI"
        Titles2(Xs, Ys, Xs + 10, Ys, Heights, kaku, ClipString, style, OrgX, OrgY)

        'R2 - アスキー(D)
        ClipString = R2d1
        Ys = 35
        Xs = 45 - mojisize * Len(ClipString) / 2
        kaku = 0
        style = "KANJI"
        Titles2(Xs, Ys, Xs + 10, Ys, Heights, kaku, ClipString, style, OrgX, OrgY)

        'R2 - H1
        ClipString = Str(R2h1)
        Ys = 35
        Xs = 60 - mojisize * Len(ClipString) / 2
        kaku = 0
        style = "KANJI"
        Titles2(Xs, Ys, Xs + 10, Ys, Heights, kaku, ClipString, style, OrgX, OrgY)

        'R2 - L1
        ClipString = Str(R2l1)
        Ys = 35
        Xs = 82.5 - mojisize * Len(ClipString) / 2
        kaku = 0
        style = "KANJI"
        Titles2(Xs, Ys, Xs + 10, Ys, Heights, kaku, ClipString, style, OrgX, OrgY)

        'R2 - T1
        ClipString = Str(R2t1)
        Ys = 35
        Xs = 117.5 - mojisize * Len(ClipString) / 2
        kaku = 0
        style = "KANJI"
        Titles2(Xs, Ys, Xs + 10, Ys, Heights, kaku, ClipString, style, OrgX, OrgY)

        'R2 - W1
        ClipString = Str(R2w1)
        Ys = 35
        Xs = 147.5 - mojisize * Len(ClipString) / 2
        kaku = 0
        style = "KANJI"
        Titles2(Xs, Ys, Xs + 10, Ys, Heights, kaku, ClipString, style, OrgX, OrgY)

        '横方向
        ClipString = "横方向"
        Ys = 35
        Xs = 180.5 - mojisize * Len(ClipString) / 2
        kaku = 0
        style = "KANJI"
        Titles2(Xs, Ys, Xs + 10, Ys, Heights, kaku, ClipString, style, OrgX, OrgY)

        'R3 - 記号
        ClipString = "R3"
        Ys = 27.5
        Xs = 30 - mojisize * Len(ClipString) / 2
        kaku = 0
        style = "KANJI"
        Titles2(Xs, Ys, Xs + 10, Ys, Heights, kaku, ClipString, style, OrgX, OrgY)

        'R3 - アスキー(D)
        ClipString = R3d1
        Ys = 27.5
        Xs = 45 - mojisize * Len(ClipString) / 2
        kaku = 0
        style = "KANJI"
        Titles2(Xs, Ys, Xs + 10, Ys, Heights, kaku, ClipString, style, OrgX, OrgY)

        'R3 - H1
        ClipString = Str(R3h1)
        Ys = 27.5
        Xs = 60 - mojisize * Len(ClipString) / 2
        kaku = 0
        style = "KANJI"
        Titles2(Xs, Ys, Xs + 10, Ys, Heights, kaku, ClipString, style, OrgX, OrgY)

        'R3 - L1
        ClipString = Str(R3l1)
        Ys = 27.5
        Xs = 82.5 - mojisize * Len(ClipString) / 2
        kaku = 0
        style = "KANJI"
        Titles2(Xs, Ys, Xs + 10, Ys, Heights, kaku, ClipString, style, OrgX, OrgY)

        'R3 - T1
        ClipString = Str(R3t1)
        Ys = 27.5
        Xs = 117.5 - mojisize * Len(ClipString) / 2
        kaku = 0
        style = "KANJI"
        Titles2(Xs, Ys, Xs + 10, Ys, Heights, kaku, ClipString, style, OrgX, OrgY)

        'R3 - W1
        ClipString = Str(R3w1)
        Ys = 27.5
        Xs = 147.5 - mojisize * Len(ClipString) / 2
        kaku = 0
        style = "KANJI"
        Titles2(Xs, Ys, Xs + 10, Ys, Heights, kaku, ClipString, style, OrgX, OrgY)

        '縦方向
        ClipString = "縦方向"
        Ys = 27.5
        Xs = 180.5 - mojisize * Len(ClipString) / 2
        kaku = 0
        style = "KANJI"
        Titles2(Xs, Ys, Xs + 10, Ys, Heights, kaku, ClipString, style, OrgX, OrgY)

        'Total
        ClipString = Str(total1)
        ' The total goes one row below R3, at 20, in the same 147.5 column as the W values, and is
        ' left untrimmed like them.
        Ys = 20
        Xs = 147.5 - mojisize * Len(ClipString) / 2
        kaku = 0
        style = "KANJI"
        Titles2(Xs, Ys, Xs + 10, Ys, Heights, kaku, ClipString, style, OrgX, OrgY)


    End Sub

#End Region

#Region " 数量　Suryo3 "
    '---------------------------------------------------------------------------------------------
    '
    '   数量
    '
    '---------------------------------------------------------------------------------------------
    Public Sub Suryo3()
        ' Suryo3 places its header at 95.5 and its rows at 80.5, 73, 65.5 and 58. That is 15 lower
        ' than the matching Suryo7 rows.
        Dim ClipString As String
        Dim Xs As Double
        Dim Ys As Double

        '数量の集計開始です。

        layer0("D-MTR-MTXT")
        org(0, 0)
        mojisize = 2.5
        Heights = mojisize

        ' Val reads the leading number of each text box and gives 0 for blank or non-numeric text,
        ' so an empty TextBox2 makes both area rows 0.000. The results overwrite the Kisoatu,
        ' Kisohaba and Morutaruatu values shared with the rest of the form.
        Kisoatu = Val(TextBox1.Text)
        Kisohaba = Val(TextBox2.Text)
        Morutaruatu = Val(TextBox3.Text)

        mojisize = 2.5
        Heights = mojisize
        ClipString = "材料　10.0m当り"
        Ys = 95.5
        Xs = 165
        kaku = 0
        style = "KANJI"
        Titles2(Xs, Ys, Xs + 10, Ys, Heights, kaku, ClipString, style, OrgX, OrgY)

        ClipString = Trim$("基面整正")
        Ys = 80.5
        ' This name is centred with mojisize, starting at 40 - 5 = 35, while the crushed-stone
        ' name below uses 3 per character and starts at 34.
        Xs = 40 - mojisize * Len(ClipString) / 2
        kaku = 0
        style = "KANJI"
        Titles2(Xs, Ys, Xs + 10, Ys, Heights, kaku, ClipString, style, OrgX, OrgY)

        ClipString = ""
        Ys = 80.5
        Xs = 70 - mojisize * Len(ClipString) / 2
        kaku = 0
        style = "KANJI"
        Titles2(Xs, Ys, Xs + 10, Ys, Heights, kaku, ClipString, style, OrgX, OrgY)

        ClipString = Trim$(Format(Kisohaba / 1000, "0.000") + "×" + Format(10, "0.0"))
        Ys = 80.5
        Xs = 125 - mojisize * Len(ClipString) / 2
        kaku = 0
        style = "KANJI"
        Titles2(Xs, Ys, Xs + 10, Ys, Heights, kaku, ClipString, style, OrgX, OrgY)

        ClipString = Trim$("m2")
        Ys = 80.5
        ' Units here use the plain half-width, so "m2" starts at 166.5 rather than the 167.75
        ' Suryo7 uses.
        Xs = 169 - mojisize * Len(ClipString) / 2
        kaku = 0
        style = "KANJI"
        Titles2(Xs, Ys, Xs + 10, Ys, Heights, kaku, ClipString, style, OrgX, OrgY)

        ClipString = Trim$(Format(((Kisohaba * 10) / 1000), "0.000"))
        Ys = 80.5
        Xs = 182 - mojisize * Len(ClipString) / 2
        kaku = 0
        style = "KANJI"
        Titles2(Xs, Ys, Xs + 10, Ys, Heights, kaku, ClipString, style, OrgX, OrgY)

        ClipString = Trim$("基礎砕石")
        Ys = 73
        Xs = 40 - 3 * Len(ClipString) / 2
        kaku = 0
        style = "KANJI"
        Titles2(Xs, Ys, Xs + 10, Ys, Heights, kaku, ClipString, style, OrgX, OrgY)

        mojisize = 2.0
        Heights = mojisize
        '再生クラッシャーラン
        ClipString = Trim$("再生クラッシャーラン")
        Ys = 77.0
        Xs = 70 - ((2.5) * Len(ClipString)) / 2
        kaku = 0
        style = "KANJI"
        Titles2(Xs, Ys, Xs + 10, Ys, Heights, kaku, ClipString, style, OrgX, OrgY)

        ' Here the thickness comes from the first text box, rounded to a whole number: 150 gives
        ' "t=150".
        ClipString = "t=" + Format(Kisoatu, "0")
        Ys = 73.0
        Xs = 70 - mojisize * Len(ClipString) / 2
        kaku = 0
        style = "KANJI"
        Titles2(Xs, Ys, Xs + 10, Ys, Heights, kaku, ClipString, style, OrgX, OrgY)

        ' The size returns to 2.5 after the two smaller spec lines, as in Suryo7.
        mojisize = 2.5
        Heights = mojisize

        ClipString = Trim(Format(Kisohaba / 1000, "0.000") + "×" + Format(10, "0.0"))
        Ys = 73
        Xs = 125 - mojisize * Len(ClipString) / 2
        kaku = 0
        style = "KANJI"
        Titles2(Xs, Ys, Xs + 10, Ys, Heights, kaku, ClipString, style, OrgX, OrgY)

        ClipString = Trim$("m2")
        Ys = 73.0
        Xs = 169 - mojisize * Len(ClipString) / 2
        kaku = 0
        style = "KANJI"
        Titles2(Xs, Ys, Xs + 10, Ys, Heights, kaku, ClipString, style, OrgX, OrgY)

        ClipString = Trim$(Format(((Kisohaba * 10) / 1000), "0.000"))
        Ys = 73.0
        Xs = 182 - mojisize * Len(ClipString) / 2
        kaku = 0
        style = "KANJI"
        Titles2(Xs, Ys, Xs + 10, Ys, Heights, kaku, ClipString, style, OrgX, OrgY)

        ClipString = Trim$("敷モルタル")
        Ys = 65.5
        Xs = 40 - mojisize * Len(ClipString) / 2
        kaku = 0
        style = "KANJI"
        Titles2(Xs, Ys, Xs + 10, Ys, Heights, kaku, ClipString, style, OrgX, OrgY)

        ClipString = "1" & ":" & "3"
        Ys = 65.6
        Xs = 70 - mojisize * Len(ClipString) / 2
        kaku = 0
        style = "KANJI"
        Titles2(Xs, Ys, Xs + 10, Ys, Heights, kaku, ClipString, style, OrgX, OrgY)

        ' The mortar working shows the width b7 × Scal and the thickness Morutaruatu, both
        ' converted from mm to m, then the 10 m length, each with three decimals.
        ClipString = Trim$(Format(b7 * Scal / 1000, "0.000") + "×" + Format(Morutaruatu / 1000, "0.000") + "×" + Format(10, "0.000"))
        Ys = 65.5
        Xs = 125 - mojisize * Len(ClipString) / 2
        kaku = 0
        style = "KANJI"
        Titles2(Xs, Ys, Xs + 10, Ys, Heights, kaku, ClipString, style, OrgX, OrgY)

        ClipString = Trim$("m3")
        Ys = 65.5
        Xs = 169 - mojisize * Len(ClipString) / 2
        kaku = 0
        style = "KANJI"
        Titles2(Xs, Ys, Xs + 10, Ys, Heights, kaku, ClipString, style, OrgX, OrgY)

        ' The volume multiplies the same three factors: b7 × Scal = 500 and Morutaruatu = 20 give
        ' 0.5 × 0.02 × 10 = 0.100 m3. It uses unrounded values, so it can differ in the last digit
        ' from the product of the rounded figures shown beside it.
        ClipString = Trim$(Format(b7 * Scal / 1000 * Morutaruatu / 1000 * 10, "0.000"))
        Ys = 65.5
        Xs = 182 - mojisize * Len(ClipString) / 2
        kaku = 0
        style = "KANJI"
        Titles2(Xs, Ys, Xs + 10, Ys, Heights, kaku, ClipString, style, OrgX, OrgY)

        '落蓋式型側溝
        ClipString = Trim$("落蓋式型側溝")
        Ys = 58
        Xs = 40 - mojisize * Len(ClipString) / 2
        kaku = 0
        style = "KANJI"
        Titles2(Xs, Ys, Xs + 10, Ys, Heights, kaku, ClipString, style, OrgX, OrgY)

        ' The size label is built from b and H scaled by Scal, with Trim$ removing Str's leading
        ' spaces. For example, 300 and 400 give "B300-H400".
        ClipString = "B" + Trim$(Str(b * Scal)) + "-H" + Trim$(Str(H * Scal))
        Ys = 58
        Xs = 70 - mojisize * Len(ClipString) / 2
        kaku = 0
        style = "KANJI"
        Titles2(Xs, Ys, Xs + 10, Ys, Heights, kaku, ClipString, style, OrgX, OrgY)

        ClipString = "L=2000"
        Ys = 58
        Xs = 125 - mojisize * Len(ClipString) / 2
        kaku = 0
        style = "KANJI"
        Titles2(Xs, Ys, Xs + 10, Ys, Heights, kaku, ClipString, style, OrgX, OrgY)

        ClipString = Trim$("個")
        Ys = 58
        Xs = 169 - mojisize * Len(ClipString) / 2
        kaku = 0
        style = "KANJI"
        Titles2(Xs, Ys, Xs + 10, Ys, Heights, kaku, ClipString, style, OrgX, OrgY)

        ' The count is fixed at 5: five pieces of L=2000 make 10000, the 10.0 m length named in
        ' the header.
        ClipString = "5"
        Ys = 58
        Xs = 182 - mojisize * Len(ClipString) / 2
        kaku = 0
        style = "KANJI"
        Titles2(Xs, Ys, Xs + 10, Ys, Heights, kaku, ClipString, style, OrgX, OrgY)

    End Sub

#End Region


End Class
