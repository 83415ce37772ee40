' Writes the text of a quantity sheet onto a drawing: a materials table for 10.0 m (base leveling,
' base gravel, formwork, concrete, pipe culvert) and a rebar table with rows R1 to R3. Suryo8
' first calls org(0, 0) and layer0, then makes one Titles2 call per cell, each at a fixed sheet
' position. Text height, angle and style are held in class-level fields (mojisize, Heights, kaku,
' style) that are reset before each call. Several printed values are read from other Form1 fields,
' such as h44, Scal, d1 and the R1/R2 rebar data. Most cells are centered on a column by
' subtracting half of an estimated text width (character count times a per-character width) from
' the column's x.
Option Strict Off
Option Explicit On
Partial Public Class Form1
	Inherits System.Windows.Forms.Form
	
	'データボックス　エクセル定義
	Dim R1w1 As Object
	''' <summary>
	''' R1w1 and R2w1 are Object fields, so under Option Strict Off any value can be stored in them
	''' and converted late. Suryo8 prints them in the 147.5 column of rows R1 and R2.
	''' </summary>
	Dim R2w1 As Object
	
	
#Region "計算書の作成"
	''' <summary>
	''' Every parameter is an Object, so Format and the arithmetic below are resolved at run time.
	''' Kisohaba drives the two area rows, and waku, conc and kansu are printed as passed in. The
	''' origin and layer must be set before any Titles2 call, because each call places its text
	''' relative to them.
	''' </summary>
	Sub Suryo8(ByVal Kisoatu As Object, ByVal Kisohaba As Object, ByVal Morutaruatu As Object, ByVal conc As Object, ByVal waku As Object, ByVal kansu As Object)
        'サイズ、位置を設定
        org(0, 0)
        'レイヤー設定（No.0 Titles.）
        layer0("D-MTR-MTXT")
		
		
		'物量                                 ****************************************************************************************************************
		mojisize = 2.5
		' Titles2 receives Heights rather than mojisize, so Heights has to be reassigned each time
		' mojisize changes, or the text keeps the old height.
		Heights = mojisize
		Dim txt As String = "材料" & "　" & "10.0m当り"
        Dim itemx As Double
        Dim itemy As Double
		' itemx and itemy are local, while kaku and style are shared fields that are set again
		' before each call.
		itemy = 110.5 : itemx = 165
		kaku = 0 : style = "KANJI"
        ' The second point passed to Titles2 always lies 10 units to the right of the first point
        ' at the same y, which gives a horizontal baseline together with kaku = 0.
        Titles2(itemx, itemy, (itemx + 10), itemy, Heights, kaku, txt, style, OrgX, OrgY)

        '物量                                 ****************************************************************************************************************
        mojisize = 2.5
		Heights = mojisize
		txt = "材料表"
		itemy = 110.5 : itemx = 30
		kaku = 0 : style = "KANJI"
        Titles2(itemx, itemy, (itemx + 10), itemy, Heights, kaku, txt, style, OrgX, OrgY)

        '物量                                 ****************************************************************************************************************
        txt = Trim("基面整正")
		' Item names in the x = 40 column use a fixed width of 3 per character rather than
		' mojisize: 4 characters give 40 - 3*4/2 = 34.
		itemy = 95.5 : itemx = 40 - (3 * Len(txt)) / 2
		kaku = 0 : style = "KANJI"
        Titles2(itemx, itemy, (itemx + 10), itemy, Heights, kaku, txt, style, OrgX, OrgY)

        '物量                                 ****************************************************************************************************************
        txt = "" & "　" & ""
		' The string is one full-width space, so Len is 1 and itemx = 70 - 2.5/2 = 68.75.
		itemy = 95.5 : itemx = 70 - (mojisize * Len(txt)) / 2
		kaku = 0 : style = "KANJI"
        Titles2(itemx, itemy, (itemx + 10), itemy, Heights, kaku, txt, style, OrgX, OrgY)

        '物量                                 ****************************************************************************************************************
        txt = Trim(Format(Kisohaba / 1000, "0.000") & "×" & Format(10, "0.0"))
        itemy = 95.5 : itemx = 125 - (mojisize * Len(txt)) / 2
		kaku = 0 : style = "KANJI"
        Titles2(itemx, itemy, (itemx + 10), itemy, Heights, kaku, txt, style, OrgX, OrgY)

        '物量                                 ****************************************************************************************************************
        txt = Trim("m2")
		' The unit's width is halved twice, so "m2" sits at 169 - 2.5*2/2/2 = 167.75.
		itemy = 95.5 : itemx = 169 - (mojisize * Len(txt)) / 2 / 2
		kaku = 0 : style = "KANJI"
        Titles2(itemx, itemy, (itemx + 10), itemy, Heights, kaku, txt, style, OrgX, OrgY)

        '物量                                 ****************************************************************************************************************
        txt = Trim(Format(Kisohaba * 10.0 / 1000, "0.000"))
        itemy = 95.5 : itemx = 182 - (mojisize * Len(txt)) / 2
		kaku = 0 : style = "KANJI"
        Titles2(itemx, itemy, (itemx + 10), itemy, Heights, kaku, txt, style, OrgX, OrgY)

        '物量                                 ****************************************************************************************************************
        txt = Trim("基礎砕石")
		itemy = 88 : itemx = 40 - (3 * Len(txt)) / 2
		kaku = 0 : style = "KANJI"
        Titles2(itemx, itemy, (itemx + 10), itemy, Heights, kaku, txt, style, OrgX, OrgY)

        '物量                                 ****************************************************************************************************************
        mojisize = 2
		Heights = mojisize
		txt = Trim("再生クラッシャーラン")
		itemy = 92 : itemx = 70 - 2.5 * Len(txt) / 2
		kaku = 0 : style = "KANJI"
        Titles2(itemx, itemy, (itemx + 10), itemy, Heights, kaku, txt, style, OrgX, OrgY)

        '物量                                 ****************************************************************************************************************
        txt = "t=" & Format(h44 * Scal, "0")
		itemy = 88 : itemx = 70 - (mojisize * Len(txt)) / 2
		kaku = 0 : style = "KANJI"
        Titles2(itemx, itemy, (itemx + 10), itemy, Heights, kaku, txt, style, OrgX, OrgY)
		
		'物量                                 ****************************************************************************************************************
		mojisize = 2.5
		Heights = mojisize
		' This row repeats the width × 10.0 and area figures of the leveling row, one row lower at
		' y = 88.
		txt = Trim(Format(Kisohaba / 1000, "0.000") & "×" & Format(10, "0.0"))
		itemy = 88 : itemx = 125 - (mojisize * Len(txt)) / 2
		kaku = 0 : style = "KANJI"
        Titles2(itemx, itemy, (itemx + 10), itemy, Heights, kaku, txt, style, OrgX, OrgY)

        '物量                                 ****************************************************************************************************************
        txt = Trim("m2")
		itemy = 88 : itemx = 169 - (mojisize * Len(txt)) / 2 / 2
		kaku = 0 : style = "KANJI"
        Titles2(itemx, itemy, (itemx + 10), itemy, Heights, kaku, txt, style, OrgX, OrgY)

        '物量                                 ****************************************************************************************************************
        txt = Trim(Format(Kisohaba * 10.0 / 1000, "0.000"))
		itemy = 88 : itemx = 182 - (mojisize * Len(txt)) / 2
		kaku = 0 : style = "KANJI"
        Titles2(itemx, itemy, (itemx + 10), itemy, Heights, kaku, txt, style, OrgX, OrgY)


        '物量                                 ****************************************************************************************************************
        txt = Trim("型　　枠")
		itemy = 80.5 : itemx = 40 - (3 * Len(txt)) / 2
		kaku = 0 : style = "KANJI"
        Titles2(itemx, itemy, (itemx + 10), itemy, Heights, kaku, txt, style, OrgX, OrgY)

        '物量                                 ****************************************************************************************************************
        txt = "小型構造物Ⅰ"
		' This cell is placed at 80.6, which is 0.1 above the other cells of the formwork row.
		itemy = 80.6 : itemx = 70 - (mojisize * Len(txt)) / 2
		kaku = 0 : style = "KANJI"
        Titles2(itemx, itemy, (itemx + 10), itemy, Heights, kaku, txt, style, OrgX, OrgY)

        '物量                                 ****************************************************************************************************************
        txt = "土木構造物標準図より"
		itemy = 80.5 : itemx = 125 - (mojisize * Len(txt)) / 2
		kaku = 0 : style = "KANJI"
        Titles2(itemx, itemy, (itemx + 10), itemy, Heights, kaku, txt, style, OrgX, OrgY)

        '物量                                 ****************************************************************************************************************
        txt = Trim("m2")
		itemy = 80.5 : itemx = 169 - (mojisize * Len(txt)) / 2 / 2
		kaku = 0 : style = "KANJI"
        Titles2(itemx, itemy, (itemx + 10), itemy, Heights, kaku, txt, style, OrgX, OrgY)

        '物量                                 ****************************************************************************************************************
        txt = Trim(Format(waku, "0.000"))
		itemy = 80.5 : itemx = 182 - (mojisize * Len(txt)) / 2
		kaku = 0 : style = "KANJI"
        Titles2(itemx, itemy, (itemx + 10), itemy, Heights, kaku, txt, style, OrgX, OrgY)

        '物量                                 ****************************************************************************************************************
        txt = Trim("コンクリート")
		itemy = 73 : itemx = 40 - (3 * Len(txt)) / 2
		kaku = 0 : style = "KANJI"
        Titles2(itemx, itemy, (itemx + 10), itemy, Heights, kaku, txt, style, OrgX, OrgY)

        '物量                                 ****************************************************************************************************************
        txt = "σck=18N/mm2"
		' The strength label is centered with the halved-twice width: 11 characters give 70 -
		' 2.5*11/4 = 63.125.
		itemy = 73 : itemx = 70 - (mojisize * Len(txt)) / 2 / 2
		kaku = 0 : style = "KANJI"
        Titles2(itemx, itemy, (itemx + 10), itemy, Heights, kaku, txt, style, OrgX, OrgY)

        '物量                                 ****************************************************************************************************************
        txt = "土木構造物標準図より"
		itemy = 73 : itemx = 125 - (mojisize * Len(txt)) / 2
		kaku = 0 : style = "KANJI"
        Titles2(itemx, itemy, (itemx + 10), itemy, Heights, kaku, txt, style, OrgX, OrgY)

        '物量                                 ****************************************************************************************************************
        txt = Trim("m3")
		itemy = 73 : itemx = 169 - (mojisize * Len(txt)) / 2 / 2
		kaku = 0 : style = "KANJI"
        Titles2(itemx, itemy, (itemx + 10), itemy, Heights, kaku, txt, style, OrgX, OrgY)

        '物量                                 ****************************************************************************************************************
        txt = Trim(Format(conc, "0.000"))
		itemy = 73 : itemx = 182 - (mojisize * Len(txt)) / 2
		kaku = 0 : style = "KANJI"
        Titles2(itemx, itemy, (itemx + 10), itemy, Heights, kaku, txt, style, OrgX, OrgY)

        '物量                                 ****************************************************************************************************************
        txt = Trim("パイプカルバート")
		' Unlike the other item names, this one is centered with mojisize: 8 characters give 40 -
		' 2.5*8/2 = 30.
		itemy = 65.5 : itemx = 40 - (mojisize * Len(txt)) / 2
		kaku = 0 : style = "KANJI"
        Titles2(itemx, itemy, (itemx + 10), itemy, Heights, kaku, txt, style, OrgX, OrgY)

        '物量                                 ****************************************************************************************************************
        txt = "φ" & Trim(Str(d1 * Scal))
		itemy = 65.5 : itemx = 70 - (mojisize * Len(txt)) / 2
		kaku = 0 : style = "KANJI"
        Titles2(itemx, itemy, (itemx + 10), itemy, Heights, kaku, txt, style, OrgX, OrgY)

        '物量                                 ****************************************************************************************************************
        txt = "土木構造物標準図より"
		itemy = 65.5 : itemx = 125 - (mojisize * Len(txt)) / 2
		kaku = 0 : style = "KANJI"
        Titles2(itemx, itemy, (itemx + 10), itemy, Heights, kaku, txt, style, OrgX, OrgY)

        '物量                                 ****************************************************************************************************************
        txt = Trim("本")
		itemy = 65.5 : itemx = 169 - (mojisize * Len(txt)) / 2
		kaku = 0 : style = "KANJI"
        Titles2(itemx, itemy, (itemx + 10), itemy, Heights, kaku, txt, style, OrgX, OrgY)

        '物量                                 ****************************************************************************************************************
        txt = Trim(Format(kansu, "0.000"))
		itemy = 65.5 : itemx = 182 - (mojisize * Len(txt)) / 2
		kaku = 0 : style = "KANJI"
        Titles2(itemx, itemy, (itemx + 10), itemy, Heights, kaku, txt, style, OrgX, OrgY)
		
		'鉄筋表
		mojisize = 2.5
		Heights = mojisize
		txt = "鉄筋表"
		' The rebar table starts at y = 57.5. Its rows are 7.5 apart: R1 at 42.5, R2 at 35, R3 at
		' 27.5, and the total at 20.
		itemy = 57.5 : itemx = 30
		kaku = 0 : style = "KANJI"
        Titles2(itemx, itemy, (itemx + 10), itemy, Heights, kaku, txt, style, OrgX, OrgY)

        'R1
        txt = "R1"
		itemy = 42.5 : itemx = 30 - (mojisize * Len(txt)) / 2
		kaku = 0 : style = "KANJI"
        Titles2(itemx, itemy, (itemx + 10), itemy, Heights, kaku, txt, style, OrgX, OrgY)

        ' R1d1 goes into the String txt through implicit conversion, which Option Strict Off
        ' allows.
        txt = R1d1
		itemy = 42.5 : itemx = 45 - (mojisize * Len(txt)) / 2
		kaku = 0 : style = "KANJI"
        Titles2(itemx, itemy, (itemx + 10), itemy, Heights, kaku, txt, style, OrgX, OrgY)

        ' Str is not trimmed here, so a positive value keeps its leading space, and that space
        ' counts in Len. Str(250) is " 250", Len 4, so itemx = 60 - 5 = 55.
        txt = Str(R1h1)
		itemy = 42.5 : itemx = 60 - (mojisize * Len(txt)) / 2
		kaku = 0 : style = "KANJI"
        Titles2(itemx, itemy, (itemx + 10), itemy, Heights, kaku, txt, style, OrgX, OrgY)

        ' In row R1 this column is the constant 1000, and in row R2 it comes from R2l1. Str(1000)
        ' is " 1000", Len 5, so itemx = 82.5 - 6.25 = 76.25.
        txt = Str(1000)
		itemy = 42.5 : itemx = 82.5 - (mojisize * Len(txt)) / 2
		kaku = 0 : style = "KANJI"
        Titles2(itemx, itemy, (itemx + 10), itemy, Heights, kaku, txt, style, OrgX, OrgY)

        txt = Str(R1t1)
		itemy = 42.5 : itemx = 117.5 - (mojisize * Len(txt)) / 2
		kaku = 0 : style = "KANJI"
        Titles2(itemx, itemy, (itemx + 10), itemy, Heights, kaku, txt, style, OrgX, OrgY)

        ' This reads the R1w1 field declared at the top of this class part. The same 147.5 column
        ' later holds R2w1 and total1.
        txt = Str(R1w1)
		itemy = 42.5 : itemx = 147.5 - (mojisize * Len(txt)) / 2
		kaku = 0 : style = "KANJI"
        Titles2(itemx, itemy, (itemx + 10), itemy, Heights, kaku, txt, style, OrgX, OrgY)

        ' The direction label is centered at 180.5: 3 characters give 180.5 - 3.75 = 176.75.
        txt = "縦方向"
		itemy = 42.5 : itemx = 180.5 - (mojisize * Len(txt)) / 2
		kaku = 0 : style = "KANJI"
        Titles2(itemx, itemy, (itemx + 10), itemy, Heights, kaku, txt, style, OrgX, OrgY)

        'R2
        txt = "R2"
		itemy = 35 : itemx = 30 - (mojisize * Len(txt)) / 2
		kaku = 0 : style = "KANJI"
        Titles2(itemx, itemy, (itemx + 10), itemy, Heights, kaku, txt, style, OrgX, OrgY)

        ' Row R2 mirrors R1 column by column, 7.5 units lower, with R2-prefixed fields in place of
        ' R1.
        txt = R2d1
		itemy = 35 : itemx = 45 - (mojisize * Len(txt)) / 2
		kaku = 0 : style = "KANJI"
        Titles2(itemx, itemy, (itemx + 10), itemy, Heights, kaku, txt, style, OrgX, OrgY)

        txt = Str(R2h1)
		itemy = 35 : itemx = 60 - (mojisize * Len(txt)) / 2
		kaku = 0 : style = "KANJI"
        Titles2(itemx, itemy, (itemx + 10), itemy, Heights, kaku, txt, style, OrgX, OrgY)

        txt = Str(R2l1)
		itemy = 35 : itemx = 82.5 - (mojisize * Len(txt)) / 2
		kaku = 0 : style = "KANJI"
        Titles2(itemx, itemy, (itemx + 10), itemy, Heights, kaku, txt, style, OrgX, OrgY)

        txt = Str(R2t1)
		itemy = 35 : itemx = 117.5 - (mojisize * Len(txt)) / 2
		kaku = 0 : style = "KANJI"
        Titles2(itemx, itemy, (itemx + 10), itemy, Heights, kaku, txt, style, OrgX, OrgY)

        txt = Str(R2w1)
		itemy = 35 : itemx = 147.5 - (mojisize * Len(txt)) / 2
		kaku = 0 : style = "KANJI"
        Titles2(itemx, itemy, (itemx + 10), itemy, Heights, kaku, txt, style, OrgX, OrgY)

        ' Row R2's label is 横方向, where row R1 has 縦方向.
        txt = "横方向"
		itemy = 35 : itemx = 180.5 - (mojisize * Len(txt)) / 2
		kaku = 0 : style = "KANJI"
        Titles2(itemx, itemy, (itemx + 10), itemy, Heights, kaku, txt, style, OrgX, OrgY)
		
		'R3
		txt = "R3"
		' For R3, only the row label is written.
		itemy = 27.5 : itemx = 30 - (mojisize * Len(txt)) / 2
		kaku = 0 : style = "KANJI"
        Titles2(itemx, itemy, (itemx + 10), itemy, Heights, kaku, txt, style, OrgX, OrgY)

        ' total1 is printed one row below R3, at y = 20, in the same x = 147.5 column as the R1w1
        ' and R2w1 values. Str keeps a leading space for positive totals, which shifts the text
        ' left by 1.25.
        txt = Str(total1)
		itemy = 20 : itemx = 147.5 - (mojisize * Len(txt)) / 2
		kaku = 0 : style = "KANJI"
        Titles2(itemx, itemy, (itemx + 10), itemy, Heights, kaku, txt, style, OrgX, OrgY)

    End Sub
#End Region
End Class
