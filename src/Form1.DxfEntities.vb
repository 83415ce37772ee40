' Writes DXF entity records (plain and HIDDEN lines, text, and arrowed leaders) to the open file
' numbered by the form-level field fileno. Alongside the DXF output, it assembles command-style
' strings such as "PLINE", "ARC", "CIRCLE" and "text" in the form-level fields CMD, cmd1, cmd5 and
' cmd6. Each low-level writer emits one group code or value per line: it starts with the entity
' name and ends with a bare 0, so the name is read as the value of the 0 written before it, and
' the file must already sit after such a 0. hasen, kakou11, Dlead and Dlead1 shift local points by
' an origin and call these writers segment by segment, while arc, arc2, en and Titles2 pass their
' figures to ARCDXF, ARCDXF2, ENDXF and RIGHTTEXTDXF. Several routines overwrite shared form-level
' fields (xm, ym, xn, yn, fx1, fy1, j, rss, cmd5), so those fields hold whatever the last routine
' left.
Imports VB = Microsoft.VisualBasic
Imports System.Math

Partial Public Class Form1
    Inherits System.Windows.Forms.Form
    '20090601

    Public Sub HASENDXF(ByVal Gasou As String, ByVal Thickness As Double, ByVal col As Integer, ByVal Xm As Double, ByVal Ym As Double, ByVal Xn As Double, ByVal Yn As Double)
        '20090601
        PrintLine(fileno, "LINE")
        ' Writes one LINE entity in the HIDDEN linetype, with the layer under code 8, the colour
        ' col under 62 and the thickness under 39.
        PrintLine(fileno, 8)
        PrintLine(fileno, Gasou)
        PrintLine(fileno, 62)
        PrintLine(fileno, col)
        PrintLine(fileno, 39)
        PrintLine(fileno, Thickness)
        ' Code 48 is the linetype scale, fixed at 10 here, and code 6 names the linetype; LINEDXF
        ' writes neither.
        PrintLine(fileno, 48)
        PrintLine(fileno, 10.0#)
        PrintLine(fileno, 6)
        PrintLine(fileno, "HIDDEN")
        PrintLine(fileno, 10)
        PrintLine(fileno, Xm)
        PrintLine(fileno, 20)
        PrintLine(fileno, Ym)
        PrintLine(fileno, 30)
        ' The Z values under 30 and 31 are always 0, so each segment lies in the XY plane.
        PrintLine(fileno, 0)
        PrintLine(fileno, 11)
        PrintLine(fileno, Xn)
        PrintLine(fileno, 21)
        PrintLine(fileno, Yn)
        PrintLine(fileno, 31)
        PrintLine(fileno, 0)
        ' This trailing 0 is the group code whose value is the next entity name, or the section
        ' end, written after this call.
        PrintLine(fileno, 0)
    End Sub

    ''' <summary>
    ''' Draws the open path through points 1..n of MX/MY as n-1 HIDDEN segments shifted by (Orgx,
    ''' Orgy); for example, n = 3 gives segments 1-2 and 2-3, and n = 1 writes nothing. Reading
    ''' starts at index 1, so MX, MY and rss each need at least n+1 elements.
    ''' </summary>
    Public Sub hasen(ByVal MX() As Double, ByVal MY() As Double, ByVal n As Integer, ByVal gaso As String, ByVal thick As Double, ByVal col As Integer, ByVal Orgx As Double, ByVal Orgy As Double)
        '2009/05/28
        Dim i As Integer
        Dim j As Integer
        Dim k As Integer
        Dim AA(20) As String


        CMD = "PLINE "


        ' rss and CMD are form-level and get overwritten; CMD ends as "PLINE x1,y1 x2,y2 ... "
        ' with every point already offset by the origin.
        rss(1) = VB.Format(MX(1) + Orgx, "") + "," + VB.Format(MY(1) + Orgy, "") + " "
        For i = 2 To n
            rss(i) = VB.Format(MX(i) + Orgx, "") + "," + VB.Format(MY(i) + Orgy, "") + " "
        Next
        For j = 1 To n
            CMD = CMD + rss(j)
        Next


        ' xm, ym, xn and yn are form-level fields reused as scratch for each segment's endpoints.
        For k = 1 To n - 1
            'DXFcode
            xm = MX(k) + Orgx : ym = MY(k) + Orgy 'm
            xn = MX(k + 1) + Orgx : yn = MY(k + 1) + Orgy 'n
            HASENDXF(gaso, thick, col, xm, ym, xn, yn)
        Next


    End Sub
    ''' <summary>
    ''' Uses the same point walk as hasen, but each segment goes through LINEDXF, so it carries no
    ''' linetype code and takes the layer's linetype.
    ''' </summary>
    Public Sub kakou11(ByVal MX() As Double, ByVal MY() As Double, ByVal n As Integer, ByVal gaso As String, ByVal thick As Double, ByVal col As Integer, ByVal Orgx As Double, ByVal Orgy As Double)
        '2009/05/28
        Dim i As Integer
        Dim j As Integer
        Dim k As Integer
        Dim AA(20) As String


        CMD = "PLINE "


        rss(1) = VB.Format(MX(1) + Orgx, "") + "," + VB.Format(MY(1) + Orgy, "") + " "
        For i = 2 To n
            rss(i) = VB.Format(MX(i) + Orgx, "") + "," + VB.Format(MY(i) + Orgy, "") + " "
        Next
        For j = 1 To n
            CMD = CMD + rss(j)
        Next


        For k = 1 To n - 1
            'DXFcode
            xm = MX(k) + Orgx : ym = MY(k) + Orgy 'm
            xn = MX(k + 1) + Orgx : yn = MY(k + 1) + Orgy 'n
            LINEDXF(gaso, thick, col, xm, ym, xn, yn)
        Next
    End Sub

    ''' <summary>
    ''' Builds a "ARC start C centre A sweep" string and writes the arc through ARCDXF, with angles
    ''' in degrees measured counterclockwise from +X.
    ''' </summary>
    Public Sub arc(ByVal x1 As Double, ByVal y1 As Double, ByVal r1 As Double, ByVal Bang As Double, ByVal Eang As Double, ByVal Gasou As String, ByVal Thickness As Double, ByVal Color As Integer)
        '/20080331
        '2008/03/25
        If OrgX = 0 And OrgY = 0 Then
            ' cmd5 is appended to rather than reset, so it keeps what earlier calls left in it;
            ' the centre goes in without the origin offset in either branch.
            cmd5 = cmd5 + Trim(VB.Format(x1, "")) + "," + Trim(VB.Format(y1, "")) + " "
        Else
            cmd5 = cmd5 + Trim(VB.Format(x1, "")) + "," + Trim(VB.Format(y1, "")) + " "
        End If
        ' The start point sits on the circle at angle Bang; for example, centre (0,0), r1 = 10 and
        ' Bang = 90 give fx1 ≈ 0 and fy1 = 10.
        fx1 = r1 * Cos(Bang * Pi / 180) + x1
        fy1 = r1 * Sin(Bang * Pi / 180) + y1
        If OrgX = 0 And OrgY = 0 Then
            cmd6 = Trim(Str(fx1)) + "," + Trim(Str(fy1)) + " "
        Else
            cmd6 = Trim(Str(fx1)) + "," + Trim(Str(fy1)) + " "
        End If
        cmd1 = "ARC "
        ' The sweep is Eang - Bang, so Bang 30 and Eang 120 give "A 90", and Eang below Bang gives
        ' a negative sweep.
        CMD = cmd1 + cmd6 _
 + "C " + cmd5 + "A " + Trim(Str(Eang - Bang))

        '20090601
        '2009/05/28
        '2009/05/29
        ARCDXF(x1, y1, r1, Bang, Eang, Gasou, Thickness, Color)

    End Sub
    ''' <summary>
    ''' Works like arc, except that the origin arrives as parameters, hiding the form-level
    ''' OrgX/OrgY, and is handed on to ARCDXF2; the string still uses the unshifted centre.
    ''' </summary>
    Public Sub arc2(ByVal x1 As Double, ByVal y1 As Double, ByVal r1 As Double, ByVal Bang As Double, ByVal Eang As Double, ByVal Gasou As String, ByVal Thickness As Double, ByVal Color As Integer, ByVal OrgX As Double, ByVal OrgY As Double)
        '/20080331
        '2008/03/25
        If OrgX = 0 And OrgY = 0 Then
            cmd5 = cmd5 + Trim(VB.Format(x1, "")) + "," + Trim(VB.Format(y1, "")) + " "
        Else
            cmd5 = cmd5 + Trim(VB.Format(x1, "")) + "," + Trim(VB.Format(y1, "")) + " "
        End If
        fx1 = r1 * Cos(Bang * Pi / 180) + x1
        fy1 = r1 * Sin(Bang * Pi / 180) + y1
        If OrgX = 0 And OrgY = 0 Then
            cmd6 = Trim(Str(fx1)) + "," + Trim(Str(fy1)) + " "
        Else
            cmd6 = Trim(Str(fx1)) + "," + Trim(Str(fy1)) + " "
        End If
        cmd1 = "ARC "
        CMD = cmd1 + cmd6 _
 + "C " + cmd5 + "A " + Trim(Str(Eang - Bang))

        '20090601
        '2009/05/28
        '2009/05/29
        ARCDXF2(x1, y1, r1, Bang, Eang, Gasou, Thickness, Color, OrgX, OrgY)

    End Sub
    ''' <summary>
    ''' Builds a "CIRCLE centre radius" string in a local CMD, leaving the form-level CMD untouched,
    ''' and writes the circle through ENDXF, taking layer and thickness from the form-level Gasou
    ''' and Thickness.
    ''' </summary>
    Public Sub en(ByVal x1 As Double, ByVal y1 As Double, ByVal r1 As Double, ByVal col As Integer, ByVal Orgx As Double, ByVal Orgy As Double)
        '/20080331
        '2008/3/7 修正。
        Dim CMD As String
        If Orgx = 0 And Orgy = 0 Then
            cmd5 = cmd5 + Trim(Str(x1)) + "," + Trim(Str(y1)) + " "
        Else
            ' With a nonzero origin the centre is shifted, so Orgx 100 and x1 5 appear as 105.
            cmd5 = cmd5 + Trim(Str((Orgx + x1))) + "," + Trim(Str(Orgy + y1)) + " "
        End If
        cmd1 = "CIRCLE "
        CMD = cmd1 + cmd5 + Trim(Str(r1))
        '20090601
        ENDXF(x1, y1, r1, Gasou, Thickness, col, Orgx, Orgy)
    End Sub
    ''' <summary>
    ''' Has an empty body, so calls from moji, moji2 and Titles return without further effect.
    ''' </summary>
    Public Sub Exec(ByVal Meirei As String)
        '20090601
    End Sub
    ''' <summary>
    ''' Builds a text command string and writes the text through RIGHTTEXTDXF with both corner
    ''' points shifted by the origin; layer and thickness come from the form-level Gasou and
    ''' Thickness.
    ''' </summary>
    Public Sub Titles2(ByVal x1 As Double, ByVal y1 As Double, ByVal x2 As Double, ByVal y2 As Double, ByVal Heights As Double, ByVal kaku As Double, ByVal moji As String, ByVal style As String, ByVal Orgx As Double, ByVal Orgy As Double)
        '/20080331
        '2008/3/17 テストＣＭＤ生成
        '2009/06/30
        Dim ang As Double
        If Orgx = 0 And Orgy = 0 Then
            cmd5 = cmd5 + Trim(Str(x1)) + "," + Trim(Str(y1)) + " "
        Else
            cmd5 = cmd5 + Trim(Str((Orgx + x1))) + "," + Trim(Str(Orgy + y1)) + " "
        End If
        cmd1 = "text "
        CMD = cmd1 + cmd5 + Trim(Str(Heights)) + " " + Trim(Str(kaku)) + " " + moji + " "
        ' ang is fixed at 1 for every call.
        ang = 1.0#
        '2009/05/29
        '2009/06/30
        RIGHTTEXTDXF(Gasou, Thickness, Heights, moji, ang, kaku, style, x1 + Orgx, y1 + Orgy, (x2 + Orgx), (y2 + Orgy))
    End Sub
    Public Sub moji(ByVal x1 As Double, ByVal Y1 As Double, ByVal S As String, ByVal R As Double, ByVal H As Double, ByVal Hmoj As String)
        '/20080331
        Dim AA0(10) As String
        Dim CMD As String


        CMD = "text "
        AA0(1) = "S " + S + " "
        AA0(2) = "@" + VB.Format(x1 + OrgX, "") + "," + VB.Format(Y1 + OrgY, "") + " "
        ' The "#0" format rounds H and R to whole numbers, so 3.7 becomes 4.
        AA0(3) = Trim(VB.Format(H, "#0")) + " " + Trim(VB.Format(R, "#0")) + " " + Hmoj
        ' j is not declared here, so this loop counter is a form-level field shared with other
        ' routines.
        For j = 1 To 3
            CMD = CMD + AA0(j)
        Next
        Exec(CMD + vbCr)
    End Sub
    ''' <summary>
    ''' Works like moji, but the position is used as given, with no origin offset.
    ''' </summary>
    Public Sub moji2(ByVal x1 As Double, ByVal Y1 As Double, ByVal S As String, ByVal R As Double, ByVal H As Double, ByVal Hmoj As String)
        '/20080331
        Dim AA0(10) As String
        Dim CMD As String


        CMD = "text "
        AA0(1) = "S " + S + " "
        AA0(2) = "@" + VB.Format(x1, "") + "," + VB.Format(Y1, "") + " "
        AA0(3) = Trim(VB.Format(H, "#0")) + " " + Trim(VB.Format(R, "#0")) + " " + Hmoj
        For j = 1 To 3
            CMD = CMD + AA0(j)
        Next
        Exec(CMD + vbCr)
    End Sub

    ''' <summary>
    ''' Works like Titles2 but only builds the string and passes it to Exec, without the carriage
    ''' return that moji adds; Heights is an Integer here.
    ''' </summary>
    Public Sub Titles(ByVal x1 As Double, ByVal Y1 As Double, ByVal Heights As Integer, ByVal Kaku As Double, ByVal moji As String, ByVal OrgX As Double, ByVal OrgY As Double)
        '/20080331

        If OrgX = 0 And OrgY = 0 Then
            cmd5 = cmd5 + Trim(Str(x1)) + "," + Trim(Str(Y1)) + " "
        Else
            cmd5 = cmd5 + Trim(Str(OrgX + x1)) + "," + Trim(Str(OrgY + Y1)) + " "
        End If
        cmd1 = "text "
        CMD = cmd1 + cmd5 + Trim(Str(Heights)) + " " + Trim(Str(Kaku)) + " " + moji + " "
        Exec(CMD)
    End Sub


    ''' <summary>
    ''' Writes one LINE entity with the same codes as HASENDXF minus 6 and 48, so under the DXF
    ''' standard the linetype falls back to BYLAYER.
    ''' </summary>
    Public Sub LINEDXF(ByVal Gasou As String, ByVal Thickness As Double, ByVal col As Integer, ByVal Xm As Double, ByVal Ym As Double, ByVal Xn As Double, ByVal Yn As Double)
        '2009/06/01

        PrintLine(fileno, "LINE")

        PrintLine(fileno, 8)
        PrintLine(fileno, Gasou)

        PrintLine(fileno, 62)
        PrintLine(fileno, col)

        PrintLine(fileno, 39)
        PrintLine(fileno, Thickness)

        PrintLine(fileno, 10)
        PrintLine(fileno, Xm)

        PrintLine(fileno, 20)
        PrintLine(fileno, Ym)

        PrintLine(fileno, 30)
        PrintLine(fileno, 0)

        PrintLine(fileno, 11)
        PrintLine(fileno, Xn)

        PrintLine(fileno, 21)
        PrintLine(fileno, Yn)
        PrintLine(fileno, 31)
        PrintLine(fileno, 0)

        PrintLine(fileno, 0)

    End Sub
    ''' <summary>
    ''' Writes one TEXT entity with the insertion point under 10/20/30 (Z 0), height TAKASA under
    ''' 40, MojiKaku under 51 (which the DXF standard reads as oblique angle, not rotation), the
    ''' string under 1 and the width factor under 41; no colour code is written.
    ''' </summary>
    Public Sub DXFTEXT(ByVal gaso As String, ByVal Thickness As Double, ByVal TAKASA As Integer, ByVal Ptext As String, ByVal mojikeisuu As Double, ByVal MojiKaku As Double, ByVal Xm As Double, ByVal Ym As Double)
        '20090601

        PrintLine(fileno, "TEXT")
        PrintLine(fileno, 8)
        PrintLine(fileno, gaso)

        PrintLine(fileno, 39)
        PrintLine(fileno, Thickness)
        PrintLine(fileno, 10)
        PrintLine(fileno, Xm)
        PrintLine(fileno, 20)
        PrintLine(fileno, Ym)
        PrintLine(fileno, 30)
        PrintLine(fileno, 0)
        PrintLine(fileno, 40)
        PrintLine(fileno, TAKASA)
        PrintLine(fileno, 51)
        PrintLine(fileno, MojiKaku)
        PrintLine(fileno, 1)
        PrintLine(fileno, Ptext)
        PrintLine(fileno, 41)
        PrintLine(fileno, mojikeisuu)
        PrintLine(fileno, 0)
    End Sub
    ''' <summary>
    ''' Writes exactly the same record as DXFTEXT.
    ''' </summary>
    Public Sub DXFTEXT2(ByVal gaso As String, ByVal Thickness As Double, ByVal TAKASA As Integer, ByVal Ptext As String, ByVal mojikeisuu As Double, ByVal MojiKaku As Double, ByVal Xm As Double, ByVal Ym As Double)
        '20090601

        PrintLine(fileno, "TEXT")
        PrintLine(fileno, 8)
        PrintLine(fileno, gaso)

        PrintLine(fileno, 39)
        PrintLine(fileno, Thickness)
        PrintLine(fileno, 10)
        PrintLine(fileno, Xm)
        PrintLine(fileno, 20)
        PrintLine(fileno, Ym)
        PrintLine(fileno, 30)
        PrintLine(fileno, 0)
        PrintLine(fileno, 40)
        PrintLine(fileno, TAKASA)
        PrintLine(fileno, 51)
        PrintLine(fileno, MojiKaku)
        PrintLine(fileno, 1)
        PrintLine(fileno, Ptext)
        PrintLine(fileno, 41)
        PrintLine(fileno, mojikeisuu)
        PrintLine(fileno, 0)
    End Sub

    '20090611
    Public Sub Dlead1(ByVal x1 As Double, ByVal y1 As Double, ByVal x2 As Double, ByVal y2 As Double, ByVal x3 As Double, ByVal y3 As Double, ByVal Gasou As String, ByVal thick As Double, ByVal col As Integer, ByVal Orgx As Double, ByVal Orgy As Double)
        '20090611

        Dim aa As Double
        Dim bb As Double
        Dim yasenLen As Double
        Dim kaku As Double

        ' Draws the leader segments p1-p2 and p2-p3, then an arrowhead whose tip is p1, opening
        ' toward p2.
        LINEDXF(Gasou, thick, col, x1 + Orgx, y1 + Orgy, x2 + Orgx, y2 + Orgy)
        LINEDXF(Gasou, thick, col, (x2 + Orgx), (y2 + Orgy), x3 + Orgx, y3 + Orgy)
        Dim Xa As Double
        Dim Ya As Double

        ' kaku becomes the direction from p1 to p2 in degrees; vertical and horizontal cases come
        ' first so the slope below never divides by zero, and p1 = p2 falls into the 270 branch.
        If (x1 = x2) Then
            If (y1 < y2) Then
                kaku = 90
            Else
                kaku = 270
            End If
        ElseIf (y1 = y2) Then
            If (x1 < x2) Then
                kaku = 0
            Else
                kaku = 180
            End If
        Else
            ' Atan returns -90..90, and the branches move it into the right quadrant: p1(0,0),
            ' p2(-1,1) gives slope -1, then -45, then 135, while p2(1,-1) gives -45 + 360 = 315.
            aa = (y1 - y2) / (x1 - x2)
            kaku = Atan(aa) * 180 / Pi
            If (x1 < x2) And (y1 < y2) Then

            ElseIf (x1 > x2) And (y1 < y2) Then
                kaku = 180 + kaku
            ElseIf (x1 > x2) And (y1 > y2) Then
                kaku = 180 + kaku
            ElseIf (x1 < x2) And (y1 > y2) Then
                kaku = 360 + kaku
            End If

        End If
        ' Each wing rotates the vector (yasenLen, bb) by kaku, which sets it 15 degrees off the
        ' shaft; with Yasen 3 and kaku 0, bb ≈ 0.80 and the wing ends at (x1+3, y1+0.80).
        yasenLen = Yasen
        bb = yasenLen * Tan(15 * Pi / 180)
        Xa = x1 + yasenLen * Cos(kaku * Pi / 180) - bb * Sin(kaku * Pi / 180)
        Ya = y1 + yasenLen * Sin(kaku * Pi / 180) + bb * Cos(kaku * Pi / 180)
        LINEDXF(Gasou, thick, col, x1 + Orgx, y1 + Orgy, Xa + Orgx, Ya + Orgy)

        yasenLen = Yasen
        ' Negating bb mirrors the wing to the other side of the shaft, giving (x1+3, y1-0.80) in
        ' the same example.
        bb = -yasenLen * Tan(15 * Pi / 180)
        Xa = x1 + yasenLen * Cos(kaku * Pi / 180) - bb * Sin(kaku * Pi / 180)
        Ya = y1 + yasenLen * Sin(kaku * Pi / 180) + bb * Cos(kaku * Pi / 180)
        LINEDXF(Gasou, thick, col, x1 + Orgx, y1 + Orgy, Xa + Orgx, Ya + Orgy)


    End Sub
    ''' <summary>
    ''' Single-segment form of Dlead1 that draws p1-p2 and the same 15-degree arrowhead at p1.
    ''' </summary>
    Public Sub Dlead(ByVal x1 As Double, ByVal y1 As Double, ByVal x2 As Double, ByVal y2 As Double, ByVal Gasou As String, ByVal thick As Double, ByVal col As Integer, ByVal Orgx As Double, ByVal Orgy As Double)
        '20090611

        Dim bb As Double
        Dim yasenLen As Double
        Dim kaku As Double

        LINEDXF(Gasou, thick, col, x1 + Orgx, y1 + Orgy, x2 + Orgx, y2 + Orgy)
        Dim Xa As Double
        Dim Ya As Double

        ' Uses the same vertical and horizontal split as Dlead1, including p1 = p2 giving 270.
        If (x1 = x2) Then
            If (y1 < y2) Then
                kaku = 90
            Else
                kaku = 270
            End If
        ElseIf (y1 = y2) Then
            If (x1 < x2) Then
                kaku = 0
            Else
                kaku = 180
            End If
        Else
            ' Adding 180 when p2 lies left of p1 turns the arctangent into the direction from p1 to
            ' p2, e.g. p1(0,0), p2(-1,-1) gives 45 + 180 = 225 and p2(1,-1) stays at -45.
            kaku = Atan((y1 - y2) / (x1 - x2)) * 180 / Pi
            If x1 > x2 Then
                kaku = 180 + kaku
            End If
        End If
        ' The wing length along the shaft is the form-level Yasen, read on each call, so changing
        ' it affects every arrow drawn afterwards.
        yasenLen = Yasen
        bb = yasenLen * Tan(15 * Pi / 180)
        Xa = x1 + yasenLen * Cos(kaku * Pi / 180) - bb * Sin(kaku * Pi / 180)
        Ya = y1 + yasenLen * Sin(kaku * Pi / 180) + bb * Cos(kaku * Pi / 180)
        LINEDXF(Gasou, thick, col, x1 + Orgx, y1 + Orgy, Xa + Orgx, Ya + Orgy)

        yasenLen = Yasen
        bb = -yasenLen * Tan(15 * Pi / 180)
        Xa = x1 + yasenLen * Cos(kaku * Pi / 180) - bb * Sin(kaku * Pi / 180)
        Ya = y1 + yasenLen * Sin(kaku * Pi / 180) + bb * Cos(kaku * Pi / 180)
        LINEDXF(Gasou, thick, col, x1 + Orgx, y1 + Orgy, Xa + Orgx, Ya + Orgy)
    End Sub

End Class
