' Writes DXF text by hand to the open file `fileno`, one group code or value per line. It also
' draws dimension-like annotations and writes a table of line types. The text writers take their
' layer, points, height, width factor and string from shared fields (`Gasou`, `xm`, `ym`, `xn`,
' `yn`, `Ptext`, `mojikeisuu`). They assume the caller has already written the leading "0" code,
' and each ends with a "0" line so that the next entity can follow at once. `sunp1` and `sunp2`
' put their text through `layer0` and `Titles` rather than writing DXF directly.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Writes a TEXT entity turned 90 degrees with `suutih` as its height. Code 72 = 2
    ''' right-justifies the text, so the reader places it by the alignment point (`xn`, `yn`) given
    ''' under codes 11/21, not by (`xm`, `ym`).
    ''' </summary>
    Private Sub NORTEXTDXF()

        PrintLine(fileno, "text")
        PrintLine(fileno, 8)
        PrintLine(fileno, Gasou)
        PrintLine(fileno, 10)
        PrintLine(fileno, xm)
        PrintLine(fileno, 20)
        PrintLine(fileno, ym)
        PrintLine(fileno, 30)
        PrintLine(fileno, 0)
        PrintLine(fileno, 40)
        PrintLine(fileno, suutih)
        PrintLine(fileno, 50)
        PrintLine(fileno, 90)
        PrintLine(fileno, 1)
        PrintLine(fileno, Ptext)
        PrintLine(fileno, 41)
        PrintLine(fileno, mojikeisuu)
        PrintLine(fileno, 72)
        PrintLine(fileno, 2)
        PrintLine(fileno, 11)
        PrintLine(fileno, xn)
        PrintLine(fileno, 21)
        PrintLine(fileno, yn)
        PrintLine(fileno, 31)

        ' The first 0 is the value of code 31 (alignment Z); the second is the group code that
        ' opens whatever entity is written next.
        PrintLine(fileno, 0)
        PrintLine(fileno, 0)

    End Sub

    ''' <summary>
    ''' Writes a left-justified TEXT of height 3 with no width factor or alignment point. `jz` is
    ''' never assigned, so the rotation under code 50 is always 0.
    ''' </summary>
    Public Sub HATATEXT()
        Dim jz As Double
        PrintLine(fileno, "text")
        PrintLine(fileno, 8)
        PrintLine(fileno, Gasou)
        PrintLine(fileno, 10)
        PrintLine(fileno, xm)
        PrintLine(fileno, 20)
        PrintLine(fileno, ym)
        PrintLine(fileno, 30)
        PrintLine(fileno, 0)
        PrintLine(fileno, 40)
        PrintLine(fileno, 3)
        PrintLine(fileno, 50)
        PrintLine(fileno, jz)
        PrintLine(fileno, 1)
        PrintLine(fileno, Ptext)
        PrintLine(fileno, 0)
    End Sub
    ''' <summary>
    ''' Like `NORTEXTDXF`, but with height `Heights`, rotation `jz` (always 0), and code 72 = 1,
    ''' which centres the text on the alignment point (`xn`, `yn`).
    ''' </summary>
    Public Sub MIDLOWTEXTDXF()
        Dim jz As Double
        PrintLine(fileno, "text")
        PrintLine(fileno, 8)
        PrintLine(fileno, Gasou)
        PrintLine(fileno, 10)
        PrintLine(fileno, xm)
        PrintLine(fileno, 20)
        PrintLine(fileno, ym)
        PrintLine(fileno, 30)
        PrintLine(fileno, 0)
        PrintLine(fileno, 40)
        PrintLine(fileno, Heights)
        PrintLine(fileno, 50)
        PrintLine(fileno, jz)
        PrintLine(fileno, 1)
        PrintLine(fileno, Ptext)
        PrintLine(fileno, 41)
        PrintLine(fileno, mojikeisuu)
        PrintLine(fileno, 72)
        PrintLine(fileno, 1)

        PrintLine(fileno, 11)
        PrintLine(fileno, xn)
        PrintLine(fileno, 21)
        PrintLine(fileno, yn)
        PrintLine(fileno, 31)
        PrintLine(fileno, 0)
        PrintLine(fileno, 0)
    End Sub
    ''' <summary>
    ''' Draws a two-headed span between two points pushed off the base line (x1,y1)-(x2,y2), then
    ''' writes `moji` near (x1+mx3, y1+my3), turned to follow the line. The `mojisize` argument is
    ''' ignored: it is reset to 15 before the text is written.
    ''' </summary>
    Public Sub sunp1(ByVal x1 As Double, ByVal y1 As Double, _
                ByVal x2 As Double, ByVal y2 As Double, _
                ByVal heit As Double, ByVal mx3 As Double, _
                ByVal my3 As Double, ByVal mojisize As Integer, _
                ByVal moji As String, ByVal orgx1 As Double, _
                ByVal orgy1 As Double)

        Dim mx(10) As Double
        Dim my(10) As Double
        Dim tx1, ty1 As Double
        Dim ax1, ax2 As Double
        Dim dx, dy, fai1 As Double

        org(orgx1, orgy1)

        ' `virti` is called once from each end toward the other with the same offset, -`heit`,
        ' giving the span's two ends (`tx1`,`ty1`) and (`ax1`,`ax2`).
        virti(x1, y1, x2, y2, -heit, tx1, ty1)
        virti(x2, y2, x1, y1, -heit, ax1, ax2)

        mx(1) = x1
        my(1) = y1
        mx(2) = tx1
        my(2) = ty1
        mx(3) = ax1
        my(3) = ax2
        mx(4) = x2
        my(4) = y2

        dx = 50
        ' dy/dx = tan 15°, so dy ≈ 13.4 when dx = 50. The two `arrow1` calls pass dx with opposite
        ' signs, one for each end of the span, so the heads face opposite ways.
        dy = dx * Math.Tan(15 * Pi / 180)

        org(orgx1, orgy1)
        arrow1(tx1, ty1, ax1, ax2, -dx, dy, orgx1, orgy1)
        arrow1(ax1, ax2, tx1, ty1, dx, dy, orgx1, orgy1)
        org(orgx1, orgy1)
        ' A vertical line would divide by zero in the slope, so it is given 90 degrees directly.
        If x1 = x2 Then
            fai1 = 90
        Else
            ' `Atan` returns values only in -90..90 degrees, so a line gives the same angle
            ' whichever end comes first, and the text never reads upside down. For example,
            ' (0,0)-(100,100) gives atan(1) = 45; (100,0)-(0,100) gives -45.
            fai1 = (Math.Atan((y1 - y2) / (x1 - x2))) * 180 / Pi
        End If
        '---------------------text--------------------
        mojisize = 15
        layer0("D-STR-HTXT")
        Titles(x1 + mx3, y1 + my3, mojisize, fai1, moji, orgx1, orgy1)
    End Sub
    ''' <summary>
    ''' Same drawing as `sunp1`, except that it keeps the caller's `mojisize` and passes the fields
    ''' `OrgX`/`OrgY` to `Titles` instead of the `orgx1`/`orgy1` arguments.
    ''' </summary>
    Public Sub sunp2(ByVal x1 As Double, ByVal y1 As Double, _
                ByVal x2 As Double, ByVal y2 As Double, _
                ByVal heit As Double, ByVal mx3 As Double, _
                ByVal my3 As Double, ByVal mojisize As Integer, _
                ByVal moji As String, ByVal orgx1 As Double, _
                ByVal orgy1 As Double)

        Dim mx(10) As Double
        Dim my(10) As Double
        Dim tx1, ty1 As Double
        Dim ax1, ax2 As Double
        Dim dx, dy, fai1 As Double

        org(orgx1, orgy1)

        virti(x1, y1, x2, y2, -heit, tx1, ty1)
        virti(x2, y2, x1, y1, -heit, ax1, ax2)

        mx(1) = x1
        my(1) = y1
        mx(2) = tx1
        my(2) = ty1
        mx(3) = ax1
        my(3) = ax2
        mx(4) = x2
        my(4) = y2

        dx = 50
        dy = dx * Math.Tan(15 * Pi / 180)

        org(orgx1, orgy1)
        arrow1(tx1, ty1, ax1, ax2, -dx, dy, orgx1, orgy1)
        arrow1(ax1, ax2, tx1, ty1, dx, dy, orgx1, orgy1)
        org(orgx1, orgy1)
        If x1 = x2 Then
            fai1 = 90
        Else
            fai1 = (Math.Atan((y1 - y2) / (x1 - x2))) * 180 / Pi
        End If
        '---------------------text--------------------
        layer0("D-STR-HTXT")
        Titles(x1 + mx3, y1 + my3, mojisize, fai1, moji, OrgX, OrgY)
    End Sub

    ''' <summary>
    ''' Opens the TABLES section with an LTYPE table. The caller must already have written "0" and
    ''' "SECTION", because writing starts at code 2. After ENDTAB the section stays open, so the
    ''' next write must begin with a code 0 line, such as ENDSEC.
    ''' </summary>
    Public Sub MAKELINETYPE()

        PrintLine(fileno, 2)
        PrintLine(fileno, "TABLES")
        PrintLine(fileno, 0)
        PrintLine(fileno, "TABLE")
        PrintLine(fileno, 2)
        PrintLine(fileno, "LTYPE")
        ' Code 70 gives the table's maximum entry count; 5 entries follow.
        PrintLine(fileno, 70)
        PrintLine(fileno, 5)
        PrintLine(fileno, 0)

        PrintLine(fileno, "LTYPE")
        PrintLine(fileno, 2)
        PrintLine(fileno, "CONTINUOUS")
        PrintLine(fileno, 70)
        PrintLine(fileno, 64)
        PrintLine(fileno, 3)
        PrintLine(fileno, "実線")
        PrintLine(fileno, 72)
        ' 65 is the character code of "A", the only pattern alignment DXF accepts. Code 73 = 0
        ' means CONTINUOUS has no dash elements.
        PrintLine(fileno, 65)
        PrintLine(fileno, 73)
        PrintLine(fileno, 0)
        PrintLine(fileno, 40)
        PrintLine(fileno, 1.0#)
        PrintLine(fileno, 0)

        PrintLine(fileno, "LTYPE")
        PrintLine(fileno, 2)
        PrintLine(fileno, "HIDDEN")
        PrintLine(fileno, 70)
        PrintLine(fileno, 64)
        PrintLine(fileno, 3)
        PrintLine(fileno, "_ _ _ _ _ _ _ _ _ _ _ _ _ _ _ _ _ _ _ _ _ _ _")
        PrintLine(fileno, 72)
        PrintLine(fileno, 65)
        PrintLine(fileno, 73)
        PrintLine(fileno, 2)
        PrintLine(fileno, 40)
        ' The total pattern length under code 40 equals the sum of the absolute values of the 49
        ' entries: 0.25 + 0.125 = 0.375. Positive entries are dashes and negative ones are gaps.
        PrintLine(fileno, 0.375)
        PrintLine(fileno, 49)
        PrintLine(fileno, 0.25)
        PrintLine(fileno, 49)
        PrintLine(fileno, -0.125)
        PrintLine(fileno, 0)

        PrintLine(fileno, "LTYPE")
        PrintLine(fileno, 2)
        PrintLine(fileno, "CENTER")
        PrintLine(fileno, 70)
        PrintLine(fileno, 64)
        PrintLine(fileno, 3)
        PrintLine(fileno, "____ _ ____ _ ____ _ ____ _ ____ _ ____")
        PrintLine(fileno, 72)
        PrintLine(fileno, 65)
        PrintLine(fileno, 73)
        PrintLine(fileno, 4)
        PrintLine(fileno, 40)
        ' 1.25 + 0.25 + 0.25 + 0.25 = 2.0, matching the four elements declared by 73 = 4.
        PrintLine(fileno, 2.0#)
        PrintLine(fileno, 49)
        PrintLine(fileno, 1.25)
        PrintLine(fileno, 49)
        PrintLine(fileno, -0.25)
        PrintLine(fileno, 49)
        PrintLine(fileno, 0.25)
        PrintLine(fileno, 49)
        PrintLine(fileno, -0.25)
        PrintLine(fileno, 0)


        PrintLine(fileno, "LTYPE")
        PrintLine(fileno, 2)
        PrintLine(fileno, "PHANTOM")
        PrintLine(fileno, 70)
        PrintLine(fileno, 64)
        PrintLine(fileno, 3)
        PrintLine(fileno, "_____ _ _ _____ _ _ _____ _ _ _____ _ _ ____")
        PrintLine(fileno, 72)
        PrintLine(fileno, 65)
        PrintLine(fileno, 73)
        PrintLine(fileno, 6)
        PrintLine(fileno, 40)
        ' One long dash and two short dash/gap pairs: 1.25 + 5 × 0.25 = 2.5, over the six elements
        ' declared.
        PrintLine(fileno, 2.5)
        PrintLine(fileno, 49)
        PrintLine(fileno, 1.25)
        PrintLine(fileno, 49)
        PrintLine(fileno, -0.25)
        PrintLine(fileno, 49)
        PrintLine(fileno, 0.25)
        PrintLine(fileno, 49)
        PrintLine(fileno, -0.25)
        PrintLine(fileno, 49)
        PrintLine(fileno, 0.25)
        PrintLine(fileno, 49)
        PrintLine(fileno, -0.25)
        PrintLine(fileno, 0)


        PrintLine(fileno, "LTYPE")
        PrintLine(fileno, 2)
        PrintLine(fileno, "DOT")
        PrintLine(fileno, 70)
        PrintLine(fileno, 64)
        PrintLine(fileno, 3)
        PrintLine(fileno, ".............................................")
        PrintLine(fileno, 72)
        PrintLine(fileno, 65)
        PrintLine(fileno, 73)
        PrintLine(fileno, 2)
        PrintLine(fileno, 40)
        PrintLine(fileno, 0.25)
        PrintLine(fileno, 49)
        ' A dash of length 0 is drawn as a dot; with the 0.25 gap, the pattern length is 0.25.
        PrintLine(fileno, 0.0#)
        PrintLine(fileno, 49)
        PrintLine(fileno, -0.25)
        PrintLine(fileno, 0)


        PrintLine(fileno, "ENDTAB")
    End Sub


End Class
