' Draws two cross-section drawings of a buried pipe, each in its own Sub of the form: a pipe
' seated in a concrete bed on a rectangular base layer, with dimensions, wall-thickness labels,
' rows of small circles through the base, leader notes and a final Suryo1 call. Both Subs follow
' the same order. First they compute the bed geometry, then draw the outlines and store key corner
' points in shared fields (x6…x20, y6…y20, lft, down, rgt). They then read those fields back to
' place dimensions and leaders. They differ only in how the bed angle is shown, how the pipe wall
' is dimensioned and the pipe label text.
Option Strict Off
Option Explicit On 
Imports VB = Microsoft.VisualBasic
Partial Public Class Form1
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' Draws the version with a dashed chord across the bed top labelled "180°" and rotated wall
	''' and bore labels along a 30° diagonal. All lengths are drawing units, and each printed value
	''' is the length multiplied by Scal.
	''' </summary>
	Sub P2RC1()
	'2基セット_耐酸
		
		Dim c As Double '     Ｃ
		' Only indices 1 to 5 are used. Each drawing call gets a point count along with these
		' arrays, and later steps read entries left over from earlier drawing steps.
		Dim X(30) As Double '     Ｘ座標
		Dim Y(30) As Double '     Ｙ座標
		Dim pp(10, 10) As Double ' 格子線の座標
		Dim moji As String '     文字
		Dim xpoint As Double
		Dim ypoint As Double
		
		org(105, 150)
		
		' Text height in drawing units, so printed text stays the same size at any scale.
		mojisize = Mojis / Scal
		
		' Gap, in real units, between the outline and the start of each dimension; it is always
		' divided by Scal where used.
		oft = 20
		
		'↓座標計算
		layer0("D-STR")
		Dim hyp As Double
		' Outer radius of the pipe.
		hyp = d1 / 2 + t1
		' Centre is placed at h22 + c above the base top, so the pipe crown lands at h11 - h44.
		' Example: d1=1.0, t1=0.1, h11=1.5, h22=0.3, h44=0.2 gives hyp=0.6 and c=0.4.
		c = h11 - hyp - h22 - h44
		Dim aa As Double
		' Half-chord where the horizontal line y = h22 cuts the outer circle, at vertical distance
		' |c| from the centre. With the numbers above aa = Sqrt(0.36-0.16) ≈ 0.447. This needs |c|
		' ≤ hyp, otherwise Sqrt returns NaN.
		aa = Math.Sqrt(hyp ^ 2 - c ^ 2)
		
		'ーーーーーーー1
		
		'0
		X(1) = 0
		Y(1) = 0
		'1
		X(2) = -b11 / 2
		Y(2) = 0
		' These shared corner fields are read later by the dimension and leader code, so they must
		' be set before it runs.
		x17 = X(2)
		y17 = Y(2)
		'2
		X(3) = X(2)
		Y(3) = h22
		x15 = X(3)
		y15 = Y(3)
		'4
		X(4) = -aa
		Y(4) = Y(3)
		x6 = X(4)
		y6 = Y(4)
		' Draws the open left polyline (0,0) → (-b11/2,0) → (-b11/2,h22) → (-aa,h22).
		Call kakou11(X, Y, 4, Gasou, Thickness, col, OrgX, OrgY)
		
		''ーーーーーーー2
		X(2) = b11 / 2
		' X(1),Y(1) still hold (0,0), so this side's polyline also starts at the origin and
		' mirrors the left one.
		Y(2) = 0
		x16 = X(2)
		y16 = Y(2)
		'2
		X(3) = X(2)
		Y(3) = h22
		x8 = X(3)
		y8 = Y(3)
		'4
		X(4) = aa
		Y(4) = Y(3)
		x7 = X(4)
		y7 = Y(4)
		Call kakou11(X, Y, 4, Gasou, Thickness, col, OrgX, OrgY)
		
		''ーー円39
		'6
		X(1) = 0
		' Centre sits c above the bed top line.
		Y(1) = h22 + c
		x1 = X(1)
		y1 = Y(1)
		r2 = d1 / 2 + t1
		Call en(X(1), Y(1), r2, col, OrgX, OrgY)
		' y13 is the pipe crown, and y14 is the bottom of the outer circle, one outer diameter
		' lower.
		up = Y(1) + d1 / 2 + t1
		y13 = up
		y14 = y13 - (d1 + 2 * t1)
		
		'7
		X(1) = 0
		Y(1) = h22 + c
		r2 = d1 / 2
		Call en(X(1), Y(1), r2, col, OrgX, OrgY)
		' The chord endpoints are the two points where the bed meets the pipe; hasen joins them as
		' a dashed line.
		X(1) = x6
		Y(1) = y6
		X(2) = x7
		Y(2) = y7
		
		'７本線
		'----------- 隠線
		Call hasen(X, Y, 2, Gasou, Thickness, col, OrgX, OrgY)
		
		' The angle text is centred on the chord and placed 5 units below it.
		Call Titles2((x6 + x7) / 2, y6 - 5, (x6 + x7) / 2 + 10, y6 - 5, mojisize, 0, "180°", "KANJI", OrgX, OrgY)
		
		'------------
		'ーーーーーーー①
		layer0("D-STR")
		
		org(105, 150)
		
		'下段表面
		X(1) = -b22 / 2 '0
		Y(1) = 0 '0
		' The base rectangle hangs below y=0, with depth h44 and width b22. The fifth point
		' repeats the first to close the outline.
		X(2) = X(1) + b22 '1
		Y(2) = Y(1)
		X(3) = X(2)       '2
		Y(3) = Y(2) - h44
		x19 = X(3)
		y19 = Y(3)
		X(4) = X(3) - b22 '0
		Y(4) = Y(3)
		x20 = X(4)
		y20 = Y(4)
		X(5) = X(1)       '起点
		Y(5) = Y(1)
		
		' lft and down anchor every dimension below, so they must stay the bottom-left extents of
		' the base.
		lft = X(1)
		down = Y(3)
		rgt = X(2)
		
		Call kakou11(X, Y, 5, Gasou, Thickness, col, OrgX, OrgY)
		
		'-------------------------------------------------------------------
		layer0("D-STR-DIM")
		
		'横寸法
		
		moji = Trim(Str(Math.Abs(x20 - x17) * Scal)) '寸法値
		' The label sits oft above the dimension line, which is 100 real units below the base
		' bottom. xpoint centres the text by half its estimated width, mojisize per character.
		ypoint = down - 100 / Scal + oft / Scal '寸法線の高さ位置
		xpoint = (x20 + x17) / 2 - mojisize * Len(moji) / 2 '寸法線の横位置
		
		' x20 = -b22/2 and x17 = -b11/2. For example, b22=70, b11=50 and Scal=20 give |x20-x17| =
		' 10 and a printed "200".
		Call SnpoH(x20, down - oft / Scal, x17, down - oft / Scal, x20, down - 100 / Scal, xpoint, ypoint, mojisize, moji, "KANJI", Gasou, Thickness, col, OrgX, OrgY)
		
		moji = Trim(Str(Math.Abs(x17 - x16) * Scal)) '寸法値
		ypoint = down - 100 / Scal + oft / Scal '寸法線の高さ位置
		xpoint = (x17 + x16) / 2 - mojisize * Len(moji) / 2 '寸法線の横位置
		
		Call SnpoH(x17, down - oft / Scal, x16, down - oft / Scal, x17, down - 100 / Scal, xpoint, ypoint, mojisize, moji, "KANJI", Gasou, Thickness, col, OrgX, OrgY)
		
		moji = Trim(Str(Math.Abs(x16 - x19) * Scal)) '寸法値
		ypoint = down - 100 / Scal + oft / Scal '寸法線の高さ位置
		xpoint = (x16 + x19) / 2 - mojisize * Len(moji) / 2 '寸法線の横位置
		
		Call SnpoH(x16, down - oft / Scal, x19, down - oft / Scal, x16, down - 100 / Scal, xpoint, ypoint, mojisize, moji, "KANJI", Gasou, Thickness, col, OrgX, OrgY)
		
		' The overall width goes on a second row, 200 real units down, so it does not overlap the
		' three segment dimensions.
		moji = Trim(Str(Math.Abs(x20 - x19) * Scal)) '寸法値
		ypoint = down - 200 / Scal + oft / Scal '寸法線の高さ位置
		xpoint = (x20 + x19) / 2 - mojisize * Len(moji) / 2 '寸法線の横位置
		
		Call SnpoH(x20, down - oft / Scal, x19, down - oft / Scal, x20, down - 200 / Scal, xpoint, ypoint, mojisize, moji, "KANJI", Gasou, Thickness, col, OrgX, OrgY)
		
		'縦寸法
		moji = Trim(Str(Math.Abs(y20 - y17) * Scal)) '寸法値
		' Vertical dimensions stand left of the base in three columns, at 100, 200 and 300 real
		' units out. The overall height is in the outermost column.
		xpoint = lft - 200 / Scal - oft / Scal '寸法線の横位置
		ypoint = (y20 + y17) / 2 - mojisize * Len(moji) / 2 '寸法線の高さ位置
		
		Call SnpoV(lft - oft / Scal, y20, lft - oft / Scal, y17, lft - 200 / Scal, y20, xpoint, ypoint, mojisize, moji, "KANJI", Gasou, Thickness, col, OrgX, OrgY)
		
		moji = Trim(Str(Math.Abs(y17 - y15) * Scal)) '寸法値
		xpoint = lft - 200 / Scal - oft / Scal '寸法線の横位置
		ypoint = (y17 + y15) / 2 - mojisize * Len(moji) / 2 '寸法線の高さ位置
		
		Call SnpoV(lft - oft / Scal, y17, lft - oft / Scal, y15, lft - 200 / Scal, y17, xpoint, ypoint, mojisize, moji, "KANJI", Gasou, Thickness, col, OrgX, OrgY)
		
		' Distance from the base top (y17 = 0) down to the bottom of the outer pipe circle, y14.
		' With the example numbers this is 0.4 - 0.6 = -0.2, so the pipe bottom dips below the
		' base top, and Math.Abs prints 0.2*Scal.
		moji = Trim(Str(Math.Abs(y17 - y14) * Scal)) '寸法値
		xpoint = lft - 100 / Scal - oft / Scal '寸法線の横位置
		ypoint = (y17 + y14) / 2 - mojisize * Len(moji) / 2 '寸法線の高さ位置
		
		Call SnpoV(lft - oft / Scal, y17, lft - oft / Scal, y14, lft - 100 / Scal, y17, xpoint, ypoint, mojisize, moji, "KANJI", Gasou, Thickness, col, OrgX, OrgY)
		
		' Overall height from the base bottom to the pipe crown, which equals h11.
		moji = Trim(Str(Math.Abs(y20 - y13) * Scal)) '寸法値
		xpoint = lft - 300 / Scal - oft / Scal '寸法線の横位置
		ypoint = (y20 + y13) / 2 - mojisize * Len(moji) / 2 '寸法線の高さ位置
		
		Call SnpoV(lft - oft / Scal, y20, lft - oft / Scal, y13, lft - 300 / Scal, y20, xpoint, ypoint, mojisize, moji, "KANJI", Gasou, Thickness, col, OrgX, OrgY)
		
		'ーーーーーーー管厚、直径の寸法線とテキスト
		
		layer0("D-STR-HTXT")
		
		'管芯寸法線
		Dim px, py, rx, ry, rx2, ry2, rx3, ry3 As Double
		
		' These are points at 30° and 210° on the outer and inner radii, about the pipe centre
		' (x1, y1). Together they form one diagonal across both walls and the bore.
		px = (d1 / 2 + t1) * Math.Cos(3.141562 * 30 / 180) + x1 '座標　1
		py = (d1 / 2 + t1) * Math.Sin(3.141562 * 30 / 180) + y1
		
		rx = d1 / 2 * Math.Cos(3.141562 * 30 / 180) + x1 '座標　2
		ry = d1 / 2 * Math.Sin(3.141562 * 30 / 180) + y1
		
		rx2 = (d1 / 2 + t1) * Math.Cos(3.141562 * 210 / 180) + x1 '座標　3
		ry2 = (d1 / 2 + t1) * Math.Sin(3.141562 * 210 / 180) + y1
		
		rx3 = d1 / 2 * Math.Cos(3.141562 * 210 / 180) + x1 '座標　4
		ry3 = d1 / 2 * Math.Sin(3.141562 * 210 / 180) + y1
		
		' Each pair of arrow calls marks one segment. The offset vectors have length 40/Scal and
		' point 15° off the axis, with the x sign flipped to suit the arrow direction.
		Call arrow(px, py, rx, ry, -40 * Math.Cos(3.141562 * 15 / 180) / Scal, 40 * Math.Sin(3.141562 * 15 / 180) / Scal, OrgX, OrgY)
		Call arrow(rx, ry, rx3, ry3, 40 * Math.Cos(3.141562 * 15 / 180) / Scal, 40 * Math.Sin(3.141562 * 15 / 180) / Scal, OrgX, OrgY)
		
		Call arrow(rx3, ry3, rx, ry, -40 * Math.Cos(3.141562 * 15 / 180) / Scal, 40 * Math.Sin(3.141562 * 15 / 180) / Scal, OrgX, OrgY)
		Call arrow(rx2, ry2, rx3, ry3, 40 * Math.Cos(3.141562 * 15 / 180) / Scal, 40 * Math.Sin(3.141562 * 15 / 180) / Scal, OrgX, OrgY)
		
		' X(1) and X(2) are overwritten here, but X(3..4) must keep the base bottom corners, which
		' the circle loops below read.
		X(1) = px
		Y(1) = py
		X(2) = rx2
		Y(2) = ry2
		
		' One straight line from outer 30° to outer 210° runs through wall, bore and wall.
		Call kakou11(X, Y, 2, Gasou, Thickness, col, OrgX, OrgY)
		
		moji = Str(t1 * Scal) '寸法値
		' These labels use Str without Trim, so non-negative values carry Str's leading space. The
		' centring term is a fixed 3 × Len/4, not mojisize.
		ypoint = (py + ry) / 2 '寸法線の高さ位置
		xpoint = (px + rx) / 2 - 3 * Len(moji) / 2 / 2 '寸法線の横位置
		kaku = 30
		style = "KANJI"
		' Heights is not set until the leader notes below, so these three labels use whatever
		' value it held before this Sub ran.
		Call Titles2(xpoint, ypoint, xpoint + 10, ypoint, Heights, kaku, moji, style, OrgX, OrgY)
		
		moji = Str(d1 * Scal) '寸法値
		ypoint = (ry + ry3) / 2 '寸法線の高さ位置
		xpoint = (rx + rx3) / 2 - 3 * Len(moji) / 2 / 2 '寸法線の横位置
		kaku = 30
		style = "KANJI"
		Call Titles2(xpoint, ypoint, xpoint + 10, ypoint, Heights, kaku, moji, style, OrgX, OrgY)
		
		moji = Str(t1 * Scal) '寸法値
		ypoint = (ry3 + ry2) / 2 '寸法線の高さ位置
		xpoint = (rx3 + rx2) / 2 - 3 * Len(moji) / 2 / 2 '寸法線の横位置
		kaku = 30
		style = "KANJI"
		Call Titles2(xpoint, ypoint, xpoint + 10, ypoint, Heights, kaku, moji, style, OrgX, OrgY)
		
		'鉄筋 -------------------------------------------------------------
		layer0("D-STR")
		
		'鉄筋
		Kas = h44 * Scal / 50
		'
		For i = 1 To 3
			' Kas = h44*Scal/50 rows of circles with 25/Scal radius are stacked upward from the
			' bottom-left corner, three columns wide. Kas rows × 50/Scal exactly fill the depth
			' h44. Example: h44*Scal = 200 gives four rows.
			For j = 1 To Kas Step 1
				' Column centres fall at 25, 75 and 125 real units from the corner, so the circles
				' touch side by side.
				xx1 = X(4) + 25 * (i * 2 - 1) / Scal
				yy1 = Y(4) + 25 * (2 * j - 1) / Scal
				Call en(xx1, yy1, 25 / Scal, col, OrgX, OrgY)
			Next j
		Next i
		
		Dim kdo As Double
		kdo = 60
		Dim kdo2 As Double
		kdo2 = 300
		
		' A fourth column of arcs, centred 175 units in, from 60° to 300°, is drawn by arc2.
		For j = 1 To Kas Step 1
			xx1 = X(4) + 175 / Scal
			yy1 = Y(4) + 25 * (2 * j - 1) / Scal
			Call arc2(xx1, yy1, 25 / Scal, kdo, kdo2, Gasou, Thickness, col, OrgX, OrgY)
		Next j
		
		For i = 1 To 3
			For j = 1 To Kas Step 1
				' The same pattern is mirrored from the bottom-right corner, X(3), working
				' leftward, with arcs from 240° to 120°.
				xx1 = X(3) - 25 * (i * 2 - 1) / Scal
				yy1 = Y(3) + 25 * (2 * j - 1) / Scal
				Call en(xx1, yy1, 25 / Scal, col, OrgX, OrgY)
			Next j
		Next i
		
		kdo = 240
		kdo2 = 120
		
		For j = 1 To Kas Step 1
			xx1 = X(3) - 175 / Scal
			yy1 = Y(3) + 25 * (2 * j - 1) / Scal
			Call arc2(xx1, yy1, 25 / Scal, kdo, kdo2, Gasou, Thickness, col, OrgX, OrgY)
		Next j
		
		'テクスト引出し
		layer0("D-STR-HTXT")
		
		'円形文字
		xx1 = x1 + hyp / Math.Sqrt(2)
		' The leader starts on the outer circle at 45° up-right of the centre. It runs 300 real
		' units diagonally, then 1000 horizontally, and the text sits on the horizontal part.
		yy1 = y1 + hyp / Math.Sqrt(2)
		xx2 = xx1 + 300 / Scal / Math.Sqrt(2)
		yy2 = yy1 + 300 / Scal / Math.Sqrt(2)
		
		xx3 = xx2 + 1000 / Scal
		yy3 = yy2
		
		Call Dlead1(xx1, yy1, xx2, yy2, xx3, yy3, Gasou, Thickness, col, OrgX, OrgY)
		
		Heights = 60 / Scal
		kaku = 0
		' ChrW(&H3C6) is the Greek letter phi, put before the diameter value printed in real
		' units.
		moji = "遠心力鉄筋ｺﾝｸﾘｰﾄ管" & ChrW(&H3C6) & Trim(Str(d1 * Scal))
		Call Titles2(xx2, (yy2 + yy3) / 2, xx3, (yy2 + yy3) / 2, Heights, kaku, moji, "KANJI", OrgX, OrgY)
		
		Heights = 60 / Scal
		kaku = 0
		moji = "JIS A 5303-1種"
		Call Titles2(xx2, (yy2 + yy3) / 2 - 100 / Scal, xx3, (yy2 + yy3) / 2 - 100 / Scal, Heights, kaku, moji, "KANJI", OrgX, OrgY)
		
		'コンクリート
		xx1 = 3 * x8 / 4
		' The bed leader starts inside the right bed region, at three quarters of x8 and half the
		' bed height.
		yy1 = y8 / 2
		xx2 = xx1 + 300 / Scal / Math.Sqrt(2)
		yy2 = yy1 + 300 / Scal / Math.Sqrt(2)
		
		xx3 = xx2 + 600 / Scal
		yy3 = yy2
		
		Call Dlead1(xx1, yy1, xx2, yy2, xx3, yy3, Gasou, Thickness, col, OrgX, OrgY)
		
		Heights = 60 / Scal
		kaku = 0
		moji = "コンクリート"
		Call Titles2(xx2, (yy2 + yy3) / 2, xx3, (yy2 + yy3) / 2, Heights, kaku, moji, "KANJI", OrgX, OrgY)
		
		'再生クラッシャーラン
		xx1 = 3 * x19 / 4
		yy1 = y19 / 2
		xx2 = xx1 + 300 / Scal / Math.Sqrt(2)
		' The base leader slopes down-right instead of up, starting at mid-depth inside the base.
		yy2 = yy1 - 300 / Scal / Math.Sqrt(2)
		
		xx3 = xx2 + 600 / Scal
		yy3 = yy2
		
		Call Dlead1(xx1, yy1, xx2, yy2, xx3, yy3, Gasou, Thickness, col, OrgX, OrgY)
		
		Heights = 60 / Scal
		kaku = 0
		moji = "再生クラッシャーラン"
		Call Titles2(xx2, (yy2 + yy3) / 2, xx3, (yy2 + yy3) / 2, Heights, kaku, moji, "KANJI", OrgX, OrgY)
		
		
		'数量計算
		Call Suryo1(h44 * Scal, b22 * Scal, 0, Conc1, Waku1, Kansu1)
	End Sub
	
	''' <summary>
	''' Same layout as P2RC1, except the bed angle is shown as a solid polyline through the pipe
	''' centre labelled "90°", and the wall and bore are dimensioned horizontally across the centre.
	''' </summary>
	Sub P1PC1()
	'１
		
		Dim c As Double '     Ｃ
		Dim X(30) As Double '     Ｘ座標
		Dim Y(30) As Double '     Ｙ座標
		Dim pp(10, 10) As Double ' 格子線の座標
		Dim moji As String '     文字
		Dim xpoint As Double
		Dim ypoint As Double
		
		org(105, 150)
		
		mojisize = Mojis / Scal
		
		oft = 20
		
		'↓座標計算
		layer0("D-STR")
		Dim hyp As Double
		' The geometry is the same as in P2RC1, with the same |c| ≤ hyp requirement for aa.
		hyp = d1 / 2 + t1
		c = h11 - hyp - h22 - h44
		Dim aa As Double
		aa = Math.Sqrt(hyp ^ 2 - c ^ 2)
		
		'ーーーーーーー1
		
		'0
		X(1) = 0
		Y(1) = 0
		'1
		X(2) = -b11 / 2
		Y(2) = 0
		x17 = X(2)
		y17 = Y(2)
		'2
		X(3) = X(2)
		Y(3) = h22
		x15 = X(3)
		y15 = Y(3)
		'4
		X(4) = -aa
		Y(4) = Y(3)
		x6 = X(4)
		y6 = Y(4)
		Call kakou11(X, Y, 4, Gasou, Thickness, col, OrgX, OrgY)
		
		''ーーーーーーー2
		X(2) = b11 / 2
		Y(2) = 0
		x16 = X(2)
		y16 = Y(2)
		'2
		X(3) = X(2)
		Y(3) = h22
		x8 = X(3)
		y8 = Y(3)
		'4
		X(4) = aa
		Y(4) = Y(3)
		x7 = X(4)
		y7 = Y(4)
		Call kakou11(X, Y, 4, Gasou, Thickness, col, OrgX, OrgY)
		
		''ーー円39
		'6
		X(1) = 0
		Y(1) = h22 + c
		x1 = X(1)
		y1 = Y(1)
		r2 = d1 / 2 + t1
		Call en(X(1), Y(1), r2, col, OrgX, OrgY)
		up = Y(1) + d1 / 2 + t1
		y13 = up
		y14 = y13 - (d1 + 2 * t1)
		
		'7
		X(1) = 0
		Y(1) = h22 + c
		r2 = d1 / 2
		Call en(X(1), Y(1), r2, col, OrgX, OrgY)
		' Three points run from the left bed edge to the pipe centre to the right bed edge and
		' form the solid angle lines.
		X(1) = x6
		Y(1) = y6
		X(2) = x1
		Y(2) = y1
		X(3) = x7
		Y(3) = y7
		'７本線
		Call kakou11(X, Y, 3, Gasou, Thickness, col, OrgX, OrgY)
		' Unlike P2RC1, the label is placed at the chord height with no offset.
		Call Titles2((x6 + x7) / 2, y6, (x6 + x7) / 2 + 10, y6, mojisize, 0, "90°", "KANJI", OrgX, OrgY)
		
		''ーーーーーーー①
		
		org(105, 150)
		
		'ーーーーーーー1
		
		'0
		X(1) = -b22 / 2
		Y(1) = 0
		'001
		X(2) = X(1) + b22
		Y(2) = Y(1)
		'1
		X(3) = X(2)
		Y(3) = Y(2) - h44
		x19 = X(3)
		y19 = Y(3)
		'2
		X(4) = X(3) - b22
		Y(4) = Y(3)
		x20 = X(4)
		y20 = Y(4)
		
		X(5) = X(1) '起点
		Y(5) = Y(1)
		
		lft = X(1)
		down = Y(3)
		rgt = X(2)
		
		' The base is drawn on the still-active "D-STR" layer, and X(3..4) keep the bottom corners
		' for the circle loops.
		Call kakou11(X, Y, 5, Gasou, Thickness, col, OrgX, OrgY)
		
		'-------------------------------------------------------------------
		layer0("D-STR-DIM")
		
		'横寸法
		
		moji = Trim(Str(Math.Abs(x20 - x17) * Scal)) '寸法値
		ypoint = down - 100 / Scal + oft / Scal '寸法線の高さ位置
		xpoint = (x20 + x17) / 2 - mojisize * Len(moji) / 2 '寸法線の横位置
		
		Call SnpoH(x20, down - oft / Scal, x17, down - oft / Scal, x20, down - 100 / Scal, xpoint, ypoint, mojisize, moji, "KANJI", Gasou, Thickness, col, OrgX, OrgY)
		
		moji = Trim(Str(Math.Abs(x17 - x16) * Scal)) '寸法値
		ypoint = down - 100 / Scal + oft / Scal '寸法線の高さ位置
		xpoint = (x17 + x16) / 2 - mojisize * Len(moji) / 2 '寸法線の横位置
		
		Call SnpoH(x17, down - oft / Scal, x16, down - oft / Scal, x17, down - 100 / Scal, xpoint, ypoint, mojisize, moji, "KANJI", Gasou, Thickness, col, OrgX, OrgY)
		
		moji = Trim(Str(Math.Abs(x16 - x19) * Scal)) '寸法値
		ypoint = down - 100 / Scal + oft / Scal '寸法線の高さ位置
		xpoint = (x16 + x19) / 2 - mojisize * Len(moji) / 2 '寸法線の横位置
		
		Call SnpoH(x16, down - oft / Scal, x19, down - oft / Scal, x16, down - 100 / Scal, xpoint, ypoint, mojisize, moji, "KANJI", Gasou, Thickness, col, OrgX, OrgY)
		
		moji = Trim(Str(Math.Abs(x20 - x19) * Scal)) '寸法値
		ypoint = down - 200 / Scal + oft / Scal '寸法線の高さ位置
		xpoint = (x20 + x19) / 2 - mojisize * Len(moji) / 2 '寸法線の横位置
		
		Call SnpoH(x20, down - oft / Scal, x19, down - oft / Scal, x20, down - 200 / Scal, xpoint, ypoint, mojisize, moji, "KANJI", Gasou, Thickness, col, OrgX, OrgY)
		
		'縦寸法
		moji = Trim(Str(Math.Abs(y20 - y17) * Scal)) '寸法値
		xpoint = lft - 200 / Scal - oft / Scal '寸法線の横位置
		ypoint = (y20 + y17) / 2 - mojisize * Len(moji) / 2 '寸法線の高さ位置
		
		Call SnpoV(lft - oft / Scal, y20, lft - oft / Scal, y17, lft - 200 / Scal, y20, xpoint, ypoint, mojisize, moji, "KANJI", Gasou, Thickness, col, OrgX, OrgY)
		
		moji = Trim(Str(Math.Abs(y17 - y15) * Scal)) '寸法値
		xpoint = lft - 200 / Scal - oft / Scal '寸法線の横位置
		ypoint = (y17 + y15) / 2 - mojisize * Len(moji) / 2 '寸法線の高さ位置
		
		Call SnpoV(lft - oft / Scal, y17, lft - oft / Scal, y15, lft - 200 / Scal, y17, xpoint, ypoint, mojisize, moji, "KANJI", Gasou, Thickness, col, OrgX, OrgY)
		
		moji = Trim(Str(Math.Abs(y17 - y14) * Scal)) '寸法値
		xpoint = lft - 100 / Scal - oft / Scal '寸法線の横位置
		ypoint = (y17 + y14) / 2 - mojisize * Len(moji) / 2 '寸法線の高さ位置
		
		Call SnpoV(lft - oft / Scal, y17, lft - oft / Scal, y14, lft - 100 / Scal, y17, xpoint, ypoint, mojisize, moji, "KANJI", Gasou, Thickness, col, OrgX, OrgY)
		
		moji = Trim(Str(Math.Abs(y20 - y13) * Scal)) '寸法値
		xpoint = lft - 300 / Scal - oft / Scal '寸法線の横位置
		ypoint = (y20 + y13) / 2 - mojisize * Len(moji) / 2 '寸法線の高さ位置
		
		Call SnpoV(lft - oft / Scal, y20, lft - oft / Scal, y13, lft - 300 / Scal, y20, xpoint, ypoint, mojisize, moji, "KANJI", Gasou, Thickness, col, OrgX, OrgY)
		
		'ーーーーーーー管厚、直径の寸法線とテキスト
		
		x2 = x1 - (t1 + d1 / 2)
		y2 = y1
		x3 = x2 + t1
		y3 = y2
		moji = Trim(Str(Math.Abs(x2 - x3) * Scal)) '寸法値
		' The extension-line end equals the start, so no extension lines show; the text sits oft
		' above the centre line.
		ypoint = y1 - 0 / Scal + oft / Scal '寸法線の高さ位置
		xpoint = (x2 + x3) / 2 - mojisize * Len(moji) / 2 '寸法線の横位置
		
		Call SnpoH(x2, y2, x3, y3, x2, y2 - 0 / Scal, xpoint, ypoint, mojisize, moji, "KANJI", Gasou, Thickness, col, OrgX, OrgY)
		
		x4 = d1 / 2
		y4 = y1
		moji = Trim(Str(Math.Abs(x3 - x4) * Scal)) '寸法値
		ypoint = y1 - 0 / Scal + oft / Scal '寸法線の高さ位置
		xpoint = (x3 + x4) / 2 - mojisize * Len(moji) / 2 '寸法線の横位置
		
		Call SnpoH(x3, y3, x4, y4, x3, y3 - 0 / Scal, xpoint, ypoint, mojisize, moji, "KANJI", Gasou, Thickness, col, OrgX, OrgY)
		
		x5 = x4 + t1
		y5 = y4
		moji = Trim(Str(Math.Abs(x4 - x5) * Scal)) '寸法値
		ypoint = y4 - 0 / Scal + oft / Scal  '寸法線の高さ位置
		xpoint = (x4 + x5) / 2 - mojisize * Len(moji) / 2 '寸法線の横位置
		
		Call SnpoH(x4, y4, x5, y5, x4, y5 - 0 / Scal, xpoint, ypoint, mojisize, moji, "KANJI", Gasou, Thickness, col, OrgX, OrgY)
		
		'ーーーーーーーーーーーー
		layer0("D-STR")
		
		'鉄筋
		Kas = h44 * Scal / 50
		'
		For i = 1 To 3
			' The circle columns and arcs are the same as in P2RC1, driven by Kas and the base
			' corners X(3..4), Y(3..4).
			For j = 1 To Kas Step 1
				xx1 = X(4) + 25 * (i * 2 - 1) / Scal
				yy1 = Y(4) + 25 * (2 * j - 1) / Scal
				Call en(xx1, yy1, 25 / Scal, col, OrgX, OrgY)
			Next j
		Next i
		
		Dim kdo As Double
		kdo = 60
		Dim kdo2 As Double
		kdo2 = 300
		
		For j = 1 To Kas Step 1
			xx1 = X(4) + 175 / Scal
			yy1 = Y(4) + 25 * (2 * j - 1) / Scal
			Call arc2(xx1, yy1, 25 / Scal, kdo, kdo2, Gasou, Thickness, col, OrgX, OrgY)
		Next j
		
		For i = 1 To 3
			For j = 1 To Kas Step 1
				xx1 = X(3) - 25 * (i * 2 - 1) / Scal
				yy1 = Y(3) + 25 * (2 * j - 1) / Scal
				Call en(xx1, yy1, 25 / Scal, col, OrgX, OrgY)
			Next j
		Next i
		
		kdo = 240
		kdo2 = 120
		
		For j = 1 To Kas Step 1
			xx1 = X(3) - 175 / Scal
			yy1 = Y(3) + 25 * (2 * j - 1) / Scal
			Call arc2(xx1, yy1, 25 / Scal, kdo, kdo2, Gasou, Thickness, col, OrgX, OrgY)
		Next j
		
		'テクスト引出し
		layer0("D-STR-HTXT")
		
		'円形文字
		xx1 = x1 + hyp / Math.Sqrt(2)
		' The leader is placed as in P2RC1; only the two text lines differ.
		yy1 = y1 + hyp / Math.Sqrt(2)
		xx2 = xx1 + 300 / Scal / Math.Sqrt(2)
		yy2 = yy1 + 300 / Scal / Math.Sqrt(2)
		
		xx3 = xx2 + 1000 / Scal
		yy3 = yy2
		
		Call Dlead1(xx1, yy1, xx2, yy2, xx3, yy3, Gasou, Thickness, col, OrgX, OrgY)
		
		Heights = 60 / Scal
		kaku = 0
		moji = "コア式ﾌﾟﾚｽﾄﾚｽｺﾝｸﾘｰﾄ管" & ChrW(&H3C6) & Trim(Str(d1 * Scal))
		Call Titles2(xx2, (yy2 + yy3) / 2, xx3, (yy2 + yy3) / 2, Heights, kaku, moji, "KANJI", OrgX, OrgY)
		
		Heights = 60 / Scal
		kaku = 0
		moji = "JIS A 5333-1種"
		Call Titles2(xx2, (yy2 + yy3) / 2 - 100 / Scal, xx3, (yy2 + yy3) / 2 - 100 / Scal, Heights, kaku, moji, "KANJI", OrgX, OrgY)
		
		'コンクリート
		xx1 = 3 * x8 / 4
		yy1 = y8 / 2
		xx2 = xx1 + 300 / Scal / Math.Sqrt(2)
		yy2 = yy1 + 300 / Scal / Math.Sqrt(2)
		
		xx3 = xx2 + 600 / Scal
		yy3 = yy2
		
		Call Dlead1(xx1, yy1, xx2, yy2, xx3, yy3, Gasou, Thickness, col, OrgX, OrgY)
		
		Heights = 60 / Scal
		kaku = 0
		moji = "コンクリート"
		Call Titles2(xx2, (yy2 + yy3) / 2, xx3, (yy2 + yy3) / 2, Heights, kaku, moji, "KANJI", OrgX, OrgY)
		
		'再生クラッシャーラン
		xx1 = 3 * x19 / 4
		' The base leader starts at mid-depth and slopes down-right, matching P2RC1.
		yy1 = y19 / 2
		xx2 = xx1 + 300 / Scal / Math.Sqrt(2)
		yy2 = yy1 - 300 / Scal / Math.Sqrt(2)
		
		xx3 = xx2 + 600 / Scal
		yy3 = yy2
		
		Call Dlead1(xx1, yy1, xx2, yy2, xx3, yy3, Gasou, Thickness, col, OrgX, OrgY)
		
		Heights = 60 / Scal
		kaku = 0
		moji = "再生クラッシャーラン"
		Call Titles2(xx2, (yy2 + yy3) / 2, xx3, (yy2 + yy3) / 2, Heights, kaku, moji, "KANJI", OrgX, OrgY)
		
		'数量計算
		Call Suryo1(h44 * Scal, b22 * Scal, 0, Conc1, Waku1, Kansu1)
	End Sub
End Class
