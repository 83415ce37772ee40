' Writes drawing entities (TEXT, CIRCLE, LINE, ARC) as DXF group-code/value pairs to the open file
' numbered fileno, one value per line via PrintLine. Each writer emits its entity name first and
' ends by writing a 0 group code, which opens the next entity, so the caller must start the file
' with a 0 before the first entity and follow every writer with another entity name or a section
' end. SnpoV and SnpoH build a dimension from extension lines, two arrows and a label, and the
' label goes through RIGHTTEXTDXF. The line writers take no parameters and read the form-level
' Gasou, xm, ym, xn and yn, which must be set before each call.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Emits a TEXT entity; Xm/Ym go to the first point (10/20) and Xn/Yn to the alignment point
    ''' (11/21), both with Z fixed at 0.
    ''' </summary>
    Public Sub RIGHTTEXTDXF(ByVal gaso As String, ByVal Thickness As Double, ByVal TAKASA As Double, ByVal Ptext As String, ByVal mojikeisuu As Double, ByVal MojiKaku As Double, ByVal MojiStyle As String, ByVal Xm As Double, ByVal Ym As Double, ByVal Xn As Double, ByVal Yn As Double)

        '   寸法用
        PrintLine(fileno, "TEXT")
        '   文字レイヤー
        PrintLine(fileno, 8)
        PrintLine(fileno, gaso)
        PrintLine(fileno, 39)
        ' Group 39 is the entity thickness (extrusion along Z).
        PrintLine(fileno, Thickness)

        '　始点
        PrintLine(fileno, 10)
        PrintLine(fileno, Xm)
        PrintLine(fileno, 20)
        PrintLine(fileno, Ym)
        PrintLine(fileno, 30)
        PrintLine(fileno, 0)

        '　終点
        PrintLine(fileno, 11)
        PrintLine(fileno, Xn)
        PrintLine(fileno, 21)
        PrintLine(fileno, Yn)
        PrintLine(fileno, 31)
        PrintLine(fileno, 0)
        PrintLine(fileno, 40)
        ' Group 40 is the text height; SnpoV and SnpoH pass a whole number here taken from the
        ' Heights field.
        PrintLine(fileno, TAKASA)

        PrintLine(fileno, 41)
        ' Group 41 is the relative width factor; both dimension routines pass 1.0, which leaves
        ' glyphs unstretched.
        PrintLine(fileno, mojikeisuu)
        '    文字回転
        PrintLine(fileno, 50)
        ' Group 50 is the rotation in degrees, counterclockwise.
        PrintLine(fileno, MojiKaku)
        '   文字内容
        PrintLine(fileno, 1)
        PrintLine(fileno, Ptext)
        '   文字種類
        PrintLine(fileno, 7)
        PrintLine(fileno, MojiStyle)
        ' 文字位置指定方法
        PrintLine(fileno, 72)
        ' Group 72 set to 0 means left-justified, and under the DXF standard a reader then places
        ' the text at the 10/20 point, so the 11/21 point does not move it.
        PrintLine(fileno, 0)

        ' This 0 closes the TEXT entity and must be followed by the next entity name.
        PrintLine(fileno, 0)

    End Sub
    '隣み用
    Public Sub RIGHTTEXTDXF2(ByVal gaso As String, ByVal Thickness As Double, ByVal TAKASA As Integer, ByVal Ptext As String, ByVal mojikeisuu As Double, ByVal MojiKaku As Double, ByVal MojiStyle As String, ByVal Xm As Double, ByVal Ym As Double, ByVal Xn As Double, ByVal Yn As Double)

        '   寸法用
        PrintLine(fileno, "TEXT")
        '   文字レイヤー
        PrintLine(fileno, 8)
        ' Same TEXT entity as RIGHTTEXTDXF with the groups in a different order; the 11/21
        ' alignment point is written last, just before the closing 0.
        PrintLine(fileno, gaso)
        PrintLine(fileno, 39)
        PrintLine(fileno, Thickness)

        '　始点
        PrintLine(fileno, 10)
        PrintLine(fileno, Xm)
        PrintLine(fileno, 20)
        PrintLine(fileno, Ym)
        PrintLine(fileno, 30)
        PrintLine(fileno, 0)

        '   文字高さ
        PrintLine(fileno, 40)
        ' TAKASA is an Integer, so a fractional height is rounded when the call is made (2.5
        ' becomes 2, 3.5 becomes 4 under VB's banker's rounding).
        PrintLine(fileno, TAKASA)
        PrintLine(fileno, 50)
        PrintLine(fileno, MojiKaku)
        '   文字内容
        PrintLine(fileno, 1)
        PrintLine(fileno, Ptext)
        '   文字種類

        PrintLine(fileno, 7)
        PrintLine(fileno, MojiStyle)
        PrintLine(fileno, 41)
        PrintLine(fileno, mojikeisuu)

        ' 文字位置指定方法
        PrintLine(fileno, 72)
        PrintLine(fileno, 0)

        PrintLine(fileno, 11)
        PrintLine(fileno, Xn)
        PrintLine(fileno, 21)
        PrintLine(fileno, Yn)
        PrintLine(fileno, 31)
        PrintLine(fileno, 0)
        PrintLine(fileno, 0)

    End Sub
    Public Sub ENDXF(ByVal Xm As Double, ByVal Ym As Double, ByVal Rad As Double, ByVal Gasou As String, _
 ByVal Thickness As Double, ByVal col As Integer, ByVal Orgx As Double, ByVal Orgy As Double)
        PrintLine(fileno, "CIRCLE")

        '文字レイヤー
        PrintLine(fileno, 8)
        PrintLine(fileno, Gasou)
        PrintLine(fileno, 39)
        PrintLine(fileno, Thickness)
        '   文字位置
        PrintLine(fileno, 10)
        ' The center is shifted by Orgx/Orgy, so callers pass coordinates relative to the drawing
        ' origin.
        PrintLine(fileno, Xm + Orgx)
        PrintLine(fileno, 20)
        PrintLine(fileno, Ym + Orgy)
        PrintLine(fileno, 30)
        PrintLine(fileno, 0)

        PrintLine(fileno, 40)
        ' Group 40 is the circle radius here, not a text height.
        PrintLine(fileno, Rad)

        PrintLine(fileno, 0)

    End Sub
    ''' <summary>
    ''' Draws a vertical dimension: an extension path through four points, an arrow at each end of
    ''' the dimension line and a label rotated to match the line.
    ''' </summary>
    Public Sub SnpoV(ByVal xk1 As Double, ByVal yk1 As Double, ByVal xk2 As Double, ByVal yk2 As Double, ByVal xk3 As Double, _
                   ByVal yk3 As Double, ByVal mx3 As Double, ByVal my3 As Double, ByVal mojisize As Double, _
                   ByVal moji As String, ByVal style As String, ByVal gaso As String, ByVal thick As Double, _
                   ByVal col As Integer, ByVal Orgx As Double, ByVal Orgy As Double)
        '      寸法線描
        Dim hcoll As Double, dsp As Double, dst As Double
        Dim rkaku As Double
        Dim xk4 As Double, yk4 As Double
        Dim mx5 As Double, my5 As Double, mxt As Double, myt As Double
        Dim CODE2(20) As Double, LYR(20) As Double
        '寸法補助線１
        CODE2(1) = xk1
        LYR(1) = yk1
        '寸法補助線２
        CODE2(2) = xk3
        LYR(2) = yk3
        xk4 = xk3
        CODE2(3) = xk4
        yk4 = yk2
        LYR(3) = yk4
        CODE2(4) = xk2
        LYR(4) = yk2
        ' Indices 1 to 4 hold the path (xk1,yk1) to (xk3,yk3) to (xk3,yk2) to (xk2,yk2); index 0
        ' is not used, and the count 4 tells kakou11 how many entries to read.
        kakou11(CODE2, LYR, 4, gaso, thick, col, Orgx, Orgy)

        dsp = Yasen
        ' The second arrow value is dsp times tan 15°, for example Yasen = 100 gives dst ≈ 26.79.
        dst = dsp * Math.Tan(15 * Pi / 180)

        ' The arrow at the higher end gets +dsp and the one at the lower end gets -dsp; the branch
        ' swaps the signs when yk3 is not above yk4.
        If yk3 > yk4 Then

            arrow(xk3, yk3, xk4, yk4, dsp, dst, Orgx, Orgy)

            arrow(xk4, yk4, xk3, yk3, -dsp, dst, Orgx, Orgy)

        Else

            arrow(xk3, yk3, xk4, yk4, -dsp, dst, Orgx, Orgy)
            arrow(xk4, yk4, xk3, yk3, dsp, dst, Orgx, Orgy)

        End If
        If xk3 = xk4 Then
            rkaku = 90
        Else
            ' Because xk4 was set equal to xk3, this vertical case always takes the 90 branch;
            ' Math.Atan gives -90 to 90 degrees, so text is never rotated upside down.
            rkaku = (Math.Atan((yk3 - yk4) / (xk3 - xk4)) * 180 / Pi)
        End If

        mxt = mx3
        myt = my3
        mx5 = mxt
        ' The second text point sits 200 units above the first, along the 90° text direction.
        my5 = myt + 200.0#

        hcoll = 1.0#
        ' Int floors the size before it is stored in the Heights field: 3.7 becomes 3 and -3.2
        ' becomes -4.
        Heights = Int(mojisize)
        RIGHTTEXTDXF(gaso, thick, Heights, moji, hcoll, rkaku, style, mxt + Orgx, myt + Orgy, mx5 + Orgx, my5 + Orgy)

    End Sub
    ''' <summary>
    ''' Horizontal version of SnpoV; here the dimension line runs from (xk3,yk3) to (xk2,yk3).
    ''' </summary>
    Public Sub SnpoH(ByVal xk1 As Double, ByVal yk1 As Double, ByVal xk2 As Double, ByVal yk2 As Double, ByVal xk3 As Double, _
                  ByVal yk3 As Double, ByVal mx3 As Double, ByVal my3 As Double, ByVal mojisize As Double, _
                  ByVal moji As String, ByVal style As String, ByVal gaso As String, ByVal thick As Double, _
                  ByVal col As Integer, ByVal Orgx As Double, ByVal Orgy As Double)
        '      寸法線描
        Dim hcoll As Double, dsp As Double, dst As Double
        Dim rkaku As Double
        Dim xk4 As Double, yk4 As Double
        Dim mx5 As Double, my5 As Double, mxt As Double, myt As Double
        Dim CODE2(20) As Double, LYR(20) As Double
        '寸法補助線１
        CODE2(1) = xk1
        LYR(1) = yk1
        '寸法補助線２
        CODE2(2) = xk3
        LYR(2) = yk3
        ' The corner takes xk2 with yk3, so the path is (xk1,yk1), (xk3,yk3), (xk2,yk3),
        ' (xk2,yk2).
        xk4 = xk2
        CODE2(3) = xk4
        yk4 = yk3
        LYR(3) = yk4
        CODE2(4) = xk2
        LYR(4) = yk2
        kakou11(CODE2, LYR, 4, gaso, thick, col, Orgx, Orgy)

        dsp = Yasen
        dst = dsp * Math.Tan(15 * Pi / 180)

        If xk3 > xk4 Then

            arrow(xk3, yk3, xk4, yk4, dsp, dst, Orgx, Orgy)

            arrow(xk4, yk4, xk3, yk3, -dsp, dst, Orgx, Orgy)

        Else

            arrow(xk3, yk3, xk4, yk4, -dsp, dst, Orgx, Orgy)
            arrow(xk4, yk4, xk3, yk3, dsp, dst, Orgx, Orgy)

        End If
        If xk3 = xk4 Then
            rkaku = 90
        Else
            ' Because yk4 equals yk3, the arctangent of 0 gives rkaku = 0 unless xk3 = xk4, in
            ' which case the angle is 90.
            rkaku = (Math.Atan((yk3 - yk4) / (xk3 - xk4)) * 180 / Pi)
        End If

        mxt = mx3
        myt = my3
        ' The second text point is 200 units to the right, along the 0° direction.
        mx5 = mxt + 200.0#
        my5 = myt

        hcoll = 1.0#
        Heights = Int(mojisize)
        RIGHTTEXTDXF(gaso, thick, Heights, moji, hcoll, rkaku, style, mxt + Orgx, myt + Orgy, mx5 + Orgx, my5 + Orgy)

    End Sub
    ''' <summary>
    ''' Works out the geometry for a dimension between (x1,y1) and (x2,y2) offset by heit, draws its
    ''' two arrows, and then sets the text position, angle and Heights.
    ''' </summary>
    Public Sub 寸法(ByVal x1 As Double, ByVal y1 As Double, ByVal x2 As Double, ByVal y2 As Double, ByVal heit As Double, _
           ByVal mx3 As Double, ByVal my3 As Double, ByVal mojisize As Double, ByVal moji As String, ByVal gaso As String, ByVal thick As Double, _
           ByVal col As Integer, ByVal Orgx As Double, ByVal Orgy As Double)

        Dim hcoll As Double, dsp As Double, dst As Double
        Dim rkaku As Double
        Dim xk1 As Double, xk2 As Double, yk1, yk2 As Double
        Dim mx5 As Double, my5 As Double, mxt As Double, myt As Double
        Dim CODE2(20) As Double, LYR(20) As Double

        '寸法補助線１
        virti(x1, y1, x2, y2, heit, xk1, yk1)
        ' virti is called twice with the endpoints swapped, so xk1,yk1 belongs to the first point
        ' and xk2,yk2 to the second.
        virti(x2, y2, x1, y1, heit, xk2, yk2)
        CODE2(1) = x1
        LYR(1) = y1
        '寸法補助線２
        CODE2(2) = xk1
        LYR(2) = yk1

        CODE2(3) = xk2
        LYR(3) = yk2

        CODE2(4) = x2
        LYR(4) = y2

        dsp = Yasen
        dst = dsp * Math.Tan(15 * Pi / 180)

        ' The first end gets -dsp and the second gets +dsp, with no branch on position as in SnpoV
        ' and SnpoH.
        arrow(xk1, yk1, xk2, yk2, -dsp, dst, Orgx, Orgy)

        arrow(xk2, yk2, xk1, yk1, dsp, dst, Orgx, Orgy)


        If xk1 = xk2 Then
            rkaku = 90
        Else
            rkaku = (Math.Atan((yk1 - yk2) / (xk1 - xk2)) * 180 / Pi)

        End If

        ' The passed mx3/my3 are replaced by a centered position: x1=0, x2=1000, mojisize=50,
        ' moji="1000" gives 500 - 50*4/2 = 400, and y is 50 above the dimension line's mean
        ' height.
        mx3 = (x2 + x1) / 2 - mojisize * Len(moji) / 2
        my3 = (yk1 + yk2) / 2 + 50
        mxt = mx3
        myt = my3
        mx5 = mxt + 200
        my5 = myt

        hcoll = 1.0#
        Heights = Int(mojisize)

    End Sub
    ''' <summary>
    ''' Writes a continuous LINE on layer Gasou; with no group 6 the linetype falls back to the
    ''' layer's.
    ''' </summary>
    Public Sub BYLINEDXF()
        PrintLine(fileno, "LINE")

        PrintLine(fileno, 8)
        PrintLine(fileno, Gasou)
        '　始点
        PrintLine(fileno, 10)
        PrintLine(fileno, xm)
        PrintLine(fileno, 20)
        PrintLine(fileno, ym)
        PrintLine(fileno, 30)
        PrintLine(fileno, 0)
        '　終点
        PrintLine(fileno, 11)
        PrintLine(fileno, xn)
        PrintLine(fileno, 21)
        PrintLine(fileno, yn)
        PrintLine(fileno, 31)
        PrintLine(fileno, 0)

        PrintLine(fileno, 0)
    End Sub
    Private Sub CENTERLINEDXF()
        PrintLine(fileno, "LINE")

        PrintLine(fileno, 8)
        PrintLine(fileno, Gasou)
        PrintLine(fileno, 6)
        ' Group 6 names the linetype; a DXF reader resolves "CENTER" by name against the drawing's
        ' linetype table.
        PrintLine(fileno, "CENTER")
        '　始点
        PrintLine(fileno, 10)
        PrintLine(fileno, xm)
        PrintLine(fileno, 20)
        PrintLine(fileno, ym)
        PrintLine(fileno, 30)
        PrintLine(fileno, 0)
        '　終点
        PrintLine(fileno, 11)
        PrintLine(fileno, xn)
        PrintLine(fileno, 21)
        PrintLine(fileno, yn)
        PrintLine(fileno, 31)
        PrintLine(fileno, 0)

        PrintLine(fileno, 0)
    End Sub
    Private Sub DASHEDLINEDXF()
        PrintLine(fileno, "LINE")

        PrintLine(fileno, 8)
        PrintLine(fileno, Gasou)
        PrintLine(fileno, 6)
        ' Same as CENTERLINEDXF but with the linetype named "dashed".
        PrintLine(fileno, "dashed")
        '　始点
        PrintLine(fileno, 10)
        PrintLine(fileno, xm)
        PrintLine(fileno, 20)
        PrintLine(fileno, ym)
        PrintLine(fileno, 30)
        PrintLine(fileno, 0)
        '　終点
        PrintLine(fileno, 11)
        PrintLine(fileno, xn)
        PrintLine(fileno, 21)
        PrintLine(fileno, yn)
        PrintLine(fileno, 31)
        PrintLine(fileno, 0)

        PrintLine(fileno, 0)
    End Sub
    ''' <summary>
    ''' Writes an ARC centered at (Xm,Ym) with radius r1 and color col (group 62), with no origin
    ''' offset applied.
    ''' </summary>
    Private Sub ARCDXF(ByVal Xm As Double, ByVal Ym As Double, ByVal r1 As Double, _
                   ByVal Bang As Double, ByVal Eang As Double, ByVal gaso As String, _
                   ByVal Thickness As Double, ByVal col As Integer)
        PrintLine(fileno, "ARC")

        '文字レイヤー
        PrintLine(fileno, 8)
        PrintLine(fileno, gaso)
        '文字カラー
        PrintLine(fileno, 62)
        PrintLine(fileno, col)
        PrintLine(fileno, 39)
        PrintLine(fileno, Thickness)
        '   文字位置
        PrintLine(fileno, 10)
        PrintLine(fileno, Xm)
        PrintLine(fileno, 20)
        PrintLine(fileno, Ym)
        PrintLine(fileno, 30)
        PrintLine(fileno, 0)

        PrintLine(fileno, 40)
        PrintLine(fileno, r1)
        '  開始角度
        PrintLine(fileno, 50)
        ' Groups 50 and 51 are the start and end angles in degrees; DXF arcs run counterclockwise
        ' from start to end.
        PrintLine(fileno, Bang)
        '終了角度
        PrintLine(fileno, 51)
        PrintLine(fileno, Eang)

        PrintLine(fileno, 0)
    End Sub
    Private Sub ARCDXF2(ByVal Xm As Double, ByVal Ym As Double, ByVal r1 As Double, _
                  ByVal Bang As Double, ByVal Eang As Double, ByVal gaso As String, _
                  ByVal Thickness As Double, ByVal col As Integer, ByVal orgx1 As Double, ByVal orgy1 As Double)
        PrintLine(fileno, "ARC")

        '文字レイヤー
        PrintLine(fileno, 8)
        PrintLine(fileno, gaso)
        '文字カラー
        PrintLine(fileno, 62)
        PrintLine(fileno, col)
        PrintLine(fileno, 39)
        PrintLine(fileno, Thickness)
        '   文字位置
        PrintLine(fileno, 10)
        ' Unlike ARCDXF, the center is shifted by orgx1/orgy1, the same way ENDXF shifts a circle.
        PrintLine(fileno, Xm + orgx1)
        PrintLine(fileno, 20)
        PrintLine(fileno, Ym + orgy1)
        PrintLine(fileno, 30)
        PrintLine(fileno, 0)

        PrintLine(fileno, 40)
        PrintLine(fileno, r1)
        '  開始角度
        PrintLine(fileno, 50)
        PrintLine(fileno, Bang)
        '終了角度
        PrintLine(fileno, 51)
        PrintLine(fileno, Eang)

        PrintLine(fileno, 0)
    End Sub

End Class
