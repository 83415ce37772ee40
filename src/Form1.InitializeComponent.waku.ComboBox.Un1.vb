Option Strict Off
Option Explicit On 

Imports System
Imports VB = Microsoft.VisualBasic
Partial Public Class Form1
    Inherits System.Windows.Forms.Form
#Region " Windows フォーム デザイナで生成されたコード "

    'メモ : 以下のプロシージャは、Windows フォーム デザイナで必要です。
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.製品の選択 = New System.Windows.Forms.GroupBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.ComboBox1 = New System.Windows.Forms.ComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.ComboBox2 = New System.Windows.Forms.ComboBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.TextBox2 = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.TextBox3 = New System.Windows.Forms.TextBox
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.TextBox11 = New System.Windows.Forms.TextBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.TextBox12 = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.TextBox4 = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.ComboBox3 = New System.Windows.Forms.ComboBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.TextBox5 = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.TextBox6 = New System.Windows.Forms.TextBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.TextBox7 = New System.Windows.Forms.TextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.TextBox8 = New System.Windows.Forms.TextBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.TextBox9 = New System.Windows.Forms.TextBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.TextBox10 = New System.Windows.Forms.TextBox
        Me.Button1 = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.製品の選択.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        '製品の選択
        '
        Me.製品の選択.Controls.Add(Me.Label1)
        Me.製品の選択.Controls.Add(Me.ComboBox1)
        Me.製品の選択.Controls.Add(Me.Label2)
        Me.製品の選択.Controls.Add(Me.ComboBox2)
        Me.製品の選択.Location = New System.Drawing.Point(12, 12)
        Me.製品の選択.Name = "製品の選択"
        Me.製品の選択.Size = New System.Drawing.Size(560, 84)
        Me.製品の選択.TabIndex = 0
        Me.製品の選択.TabStop = False
        Me.製品の選択.Text = "製品の選択"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(12, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(100, 20)
        Me.Label1.Text = "製品の種類"
        '
        'ComboBox1
        '
        Me.ComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox1.Location = New System.Drawing.Point(120, 20)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(150, 21)
        Me.ComboBox1.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(12, 52)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(100, 20)
        Me.Label2.Text = "製品の寸法"
        '
        'ComboBox2
        '
        Me.ComboBox2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox2.Location = New System.Drawing.Point(120, 48)
        Me.ComboBox2.Name = "ComboBox2"
        Me.ComboBox2.Size = New System.Drawing.Size(250, 21)
        Me.ComboBox2.TabIndex = 1
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.TextBox1)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.TextBox2)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.TextBox3)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 104)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(270, 112)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "基礎"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(12, 24)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(150, 20)
        Me.Label3.Text = "基礎厚 (mm)"
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(170, 20)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(80, 20)
        Me.TextBox1.TabIndex = 0
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(12, 52)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(150, 20)
        Me.Label4.Text = "基礎幅 (mm)"
        '
        'TextBox2
        '
        Me.TextBox2.Location = New System.Drawing.Point(170, 48)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(80, 20)
        Me.TextBox2.TabIndex = 1
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(12, 80)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(150, 20)
        Me.Label5.Text = "モルタル厚 (mm)"
        '
        'TextBox3
        '
        Me.TextBox3.Location = New System.Drawing.Point(170, 76)
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Size = New System.Drawing.Size(80, 20)
        Me.TextBox3.TabIndex = 2
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Label15)
        Me.GroupBox3.Controls.Add(Me.TextBox11)
        Me.GroupBox3.Controls.Add(Me.Label16)
        Me.GroupBox3.Controls.Add(Me.TextBox12)
        Me.GroupBox3.Location = New System.Drawing.Point(302, 104)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(270, 84)
        Me.GroupBox3.TabIndex = 2
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "基礎コンクリート"
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(12, 24)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(150, 20)
        Me.Label15.Text = "幅 (mm)"
        '
        'TextBox11
        '
        Me.TextBox11.Location = New System.Drawing.Point(170, 20)
        Me.TextBox11.Name = "TextBox11"
        Me.TextBox11.Size = New System.Drawing.Size(80, 20)
        Me.TextBox11.TabIndex = 0
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(12, 52)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(150, 20)
        Me.Label16.Text = "厚さ (mm)"
        '
        'TextBox12
        '
        Me.TextBox12.Location = New System.Drawing.Point(170, 48)
        Me.TextBox12.Name = "TextBox12"
        Me.TextBox12.Size = New System.Drawing.Size(80, 20)
        Me.TextBox12.TabIndex = 1
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(24, 232)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(50, 20)
        Me.Label7.Text = "縮尺"
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(80, 232)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(30, 20)
        Me.Label6.Text = "1 :"
        '
        'TextBox4
        '
        Me.TextBox4.Location = New System.Drawing.Point(112, 228)
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.Size = New System.Drawing.Size(60, 20)
        Me.TextBox4.TabIndex = 3
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(314, 232)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(100, 20)
        Me.Label8.Text = "境界ブロック"
        '
        'ComboBox3
        '
        Me.ComboBox3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox3.Location = New System.Drawing.Point(420, 228)
        Me.ComboBox3.Name = "ComboBox3"
        Me.ComboBox3.Size = New System.Drawing.Size(150, 21)
        Me.ComboBox3.TabIndex = 4
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label9)
        Me.GroupBox2.Controls.Add(Me.TextBox5)
        Me.GroupBox2.Controls.Add(Me.Label10)
        Me.GroupBox2.Controls.Add(Me.TextBox6)
        Me.GroupBox2.Controls.Add(Me.Label11)
        Me.GroupBox2.Controls.Add(Me.TextBox7)
        Me.GroupBox2.Controls.Add(Me.Label12)
        Me.GroupBox2.Controls.Add(Me.TextBox8)
        Me.GroupBox2.Controls.Add(Me.Label13)
        Me.GroupBox2.Controls.Add(Me.TextBox9)
        Me.GroupBox2.Controls.Add(Me.Label14)
        Me.GroupBox2.Controls.Add(Me.TextBox10)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 264)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(560, 112)
        Me.GroupBox2.TabIndex = 5
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "境界ブロック基礎"
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(12, 24)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(150, 20)
        Me.Label9.Text = "モルタル幅 (mm)"
        '
        'TextBox5
        '
        Me.TextBox5.Location = New System.Drawing.Point(170, 20)
        Me.TextBox5.Name = "TextBox5"
        Me.TextBox5.Size = New System.Drawing.Size(80, 20)
        Me.TextBox5.TabIndex = 0
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(290, 24)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(150, 20)
        Me.Label10.Text = "モルタル厚 (mm)"
        '
        'TextBox6
        '
        Me.TextBox6.Location = New System.Drawing.Point(450, 20)
        Me.TextBox6.Name = "TextBox6"
        Me.TextBox6.Size = New System.Drawing.Size(80, 20)
        Me.TextBox6.TabIndex = 1
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(12, 52)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(150, 20)
        Me.Label11.Text = "基礎幅 (mm)"
        '
        'TextBox7
        '
        Me.TextBox7.Location = New System.Drawing.Point(170, 48)
        Me.TextBox7.Name = "TextBox7"
        Me.TextBox7.Size = New System.Drawing.Size(80, 20)
        Me.TextBox7.TabIndex = 2
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(290, 52)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(150, 20)
        Me.Label12.Text = "基礎厚 (mm)"
        '
        'TextBox8
        '
        Me.TextBox8.Location = New System.Drawing.Point(450, 48)
        Me.TextBox8.Name = "TextBox8"
        Me.TextBox8.Size = New System.Drawing.Size(80, 20)
        Me.TextBox8.TabIndex = 3
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(12, 80)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(150, 20)
        Me.Label13.Text = "砕石幅 (mm)"
        '
        'TextBox9
        '
        Me.TextBox9.Location = New System.Drawing.Point(170, 76)
        Me.TextBox9.Name = "TextBox9"
        Me.TextBox9.Size = New System.Drawing.Size(80, 20)
        Me.TextBox9.TabIndex = 4
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(290, 80)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(150, 20)
        Me.Label14.Text = "砕石厚 (mm)"
        '
        'TextBox10
        '
        Me.TextBox10.Location = New System.Drawing.Point(450, 76)
        Me.TextBox10.Name = "TextBox10"
        Me.TextBox10.Size = New System.Drawing.Size(80, 20)
        Me.TextBox10.TabIndex = 5
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(380, 388)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(90, 30)
        Me.Button1.TabIndex = 6
        Me.Button1.Text = "作図"
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(482, 388)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(90, 30)
        Me.Button2.TabIndex = 7
        Me.Button2.Text = "終了"
        '
        'Form1
        '
        Me.ClientSize = New System.Drawing.Size(584, 430)
        Me.Controls.Add(Me.製品の選択)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.TextBox4)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.ComboBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Button2)
        Me.Name = "Form1"
        Me.Text = "単位数量"
        Me.製品の選択.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

#End Region

    ''' <summary>
    ''' Draws the fixed calculation-sheet frame in sheet millimetres: outer border, inner border,
    ''' title, header band and a ruled table of ten rows by five columns.
    ''' </summary>
    Public Sub waku()
        Dim Name As String
        ' Name, hx1 and hy1 are reused for every text item, so each Titles2 call needs its own
        ' Name and position set just before it.
        Dim hx1, hy1 As Double

        ' Origin at 0,0, so every coordinate in this method is an absolute sheet position, unlike
        ' the section drawing in Un1.
        org(0, 0)

        ' Frame lines go on D-TTL-FRAM and text on D-TTL-TXT. The method switches back and forth
        ' with layer0 so each item lands on its own layer, and a new item must be placed after the
        ' matching switch.
        Call layer0("D-TTL-FRAM")

        ' Each outline reuses px/py from index 1, and kakou11 receives the count of points set.
        ' The closed rectangles repeat point 1 as point 5.
        px(1) = 0
        py(1) = 0

        ' The outer rectangle spans x 0 to 211 and y 0 to 297 in sheet millimetres, so it is
        ' taller than it is wide.
        px(2) = 210 + 1
        py(2) = 0

        px(3) = 210 + 1
        py(3) = 297

        px(4) = 0
        py(4) = 297

        px(5) = 0
        py(5) = 0


        ' Gasou, Thickness, col, OrgX and OrgY are not assigned in waku, so the values they hold
        ' when it runs apply to every line and text it draws.
        Call kakou11(px, py, 5, Gasou, Thickness, col, OrgX, OrgY)


        '2重わく

        px(1) = 25
        ' The inner border leaves 25 on the left and 20 on the other three sides: 211 - 191 = 20
        ' and 297 - 277 = 20.
        py(1) = 20
        px(2) = 191
        py(2) = 20
        px(3) = 191
        py(3) = 277
        px(4) = 25
        py(4) = 277
        px(5) = 25
        py(5) = 20

        Call kakou11(px, py, 5, Gasou, Thickness, col, OrgX, OrgY)




        '文字記入

        Call layer0("D-TTL-TXT")

        ' Heights must be set before hx1 is worked out, because the centring reads it. The title
        ' uses 4 and the column headings use 3.
        Heights = 4
        Name = "単　位　数　量　計　算　書"
        ' 272 lies in the 8 mm band between 269 and 277, which the line drawn next separates from
        ' the rest.
        hy1 = 272
        ' Centred on the inner border, so this must run while px(1) and px(2) still hold 25 and
        ' 191. The title is 13 characters including its full-width spaces, so hx1 = 108 - 4 * 13 /
        ' 2 = 82.
        hx1 = (px(1) + px(2)) / 2 - Heights * Len(Name) / 2

        ' kaku and style are shared fields, so they are reset before each Titles2 call and no
        ' value left by other code carries into this text.
        kaku = 0
        style = "KANJI"


        ' The second point is hx1 + 10 at the same hy1, so the text direction is horizontal.
        Call Titles2(hx1, hy1, hx1 + 10, hy1, Heights, kaku, Name, style, OrgX, OrgY)

        ' Switches back to the frame layer before the band lines are drawn.
        Call layer0("D-TTL-FRAM")


        '枠の表示

        px(1) = 25
        ' Separates a title band 8 mm deep at the top of the inner border.
        py(1) = 277 - 8
        px(2) = 191
        py(2) = 277 - 8
        Call kakou11(px, py, 2, Gasou, Thickness, col, OrgX, OrgY)

        px(1) = 25
        ' Lines at 103 and 95 bound the header row that holds the column titles.
        py(1) = 103
        px(2) = 191
        py(2) = 103
        Call kakou11(px, py, 2, Gasou, Thickness, col, OrgX, OrgY)


        px(1) = 25
        ' 103 - 8 = 95, the line from which the rows below and the column dividers start.
        py(1) = 103 - 8
        px(2) = 191
        py(2) = 103 - 8
        Call kakou11(px, py, 2, Gasou, Thickness, col, OrgX, OrgY)

        Call layer0("D-TTL-TXT")

        ' The headings use the smaller size 3, and each hx1 below reads this value.
        Heights = 3

        'タイトル

        Name = "名　称"
        ' Every heading shares hy1 = 88, so they line up at one height. For the three characters
        ' of the first name, hx1 = 40 - 3 * 3 / 2 = 35.5. Len counts a full-width space as one
        ' character, and each character is taken as Heights wide.
        hy1 = 88
        ' Each heading is centred on its column: 40 is midway between 25 and 55, 70 between 55 and
        ' 85, 125 between 85 and 165, 169 between 165 and 173, and 182 between 173 and 191.
        hx1 = 38 + 2 - Heights * Len(Name) / 2
        kaku = 0
        style = "KANJI"


        Call Titles2(hx1, hy1, hx1 + 10, hy1, Heights, kaku, Name, style, OrgX, OrgY)


        Name = "規格寸法"
        hy1 = 88
        ' Four characters: hx1 = 70 - 3 * 4 / 2 = 64.
        hx1 = 66 + 4 - Heights * Len(Name) / 2
        kaku = 0
        style = "KANJI"
        Call Titles2(hx1, hy1, hx1 + 10, hy1, Heights, kaku, Name, style, OrgX, OrgY)

        Name = "計 算 式"
        hy1 = 88
        ' This name has half-width spaces and five characters in all: hx1 = 125 - 7.5 = 117.5.
        hx1 = 121 + 4 - Heights * Len(Name) / 2
        kaku = 0
        style = "KANJI"
        Call Titles2(hx1, hy1, hx1 + 10, hy1, Heights, kaku, Name, style, OrgX, OrgY)

        Name = "単位"
        hy1 = 88
        ' Two characters: hx1 = 169 - 3 = 166, so the estimated width of 6 fits the 8 mm column
        ' between 165 and 173.
        hx1 = 165 + 4 - Heights * Len(Name) / 2
        kaku = 0
        style = "KANJI"
        Call Titles2(hx1, hy1, hx1 + 10, hy1, Heights, kaku, Name, style, OrgX, OrgY)



        Name = "数　量"
        hy1 = 88
        ' Three characters: hx1 = 182 - 4.5 = 177.5.
        hx1 = 182 - Heights * Len(Name) / 2
        kaku = 0
        style = "KANJI"
        Call Titles2(hx1, hy1, hx1 + 10, hy1, Heights, kaku, Name, style, OrgX, OrgY)

        Call layer0("D-TTL-FRAM")


        '罫線を描く

        For i = 1 To 9
            ' Nine lines run from 87.5 down to 27.5. With the border at 20 they give ten rows of
            ' 7.5 mm below the header.
            px(1) = 25
            ' i is not declared in this method, so the loop uses a variable shared with other code
            ' and leaves it at 10.
            py(1) = 95 - 7.5 * i
            px(2) = 191
            py(2) = 95 - 7.5 * i
            Call kakou11(px, py, 2, Gasou, Thickness, col, OrgX, OrgY)
        Next


        ' Column dividers run from the header line at 95 down to the inner border at 20.
        px(1) = 55
        ' Dividers at 55, 85, 165 and 173, with the borders at 25 and 191, give five columns 30,
        ' 30, 80, 8 and 18 mm wide.
        py(1) = 95
        px(2) = 55
        py(2) = 20
        Call kakou11(px, py, 2, Gasou, Thickness, col, OrgX, OrgY)


        px(1) = 85
        py(1) = 95
        px(2) = 85
        py(2) = 20
        Call kakou11(px, py, 2, Gasou, Thickness, col, OrgX, OrgY)

        px(1) = 165
        py(1) = 95
        px(2) = 165
        py(2) = 20
        Call kakou11(px, py, 2, Gasou, Thickness, col, OrgX, OrgY)

        ' Last divider; the right border at 191 closes the 18 mm column.
        px(1) = 173
        py(1) = 95
        px(2) = 173
        py(2) = 20
        Call kakou11(px, py, 2, Gasou, Thickness, col, OrgX, OrgY)
    End Sub
    ''' <summary>
    ''' Fills ComboBox2 with the sizes of the chosen product type. Syur is 1-based, so the first
    ''' item of ComboBox1 is type 1.
    ''' </summary>
    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged

        ' id holds the sizes for ComboBox2 and ir the kinds for ComboBox3. The counts are locals,
        ' so each selection starts again from 0.
        Dim imax, jmax, k As Integer
        Dim id(100), ir(100), book(50) As String
        ' Syur is kept outside the handler, so other methods can read the chosen type after this
        ' returns.
        Syur = ComboBox1.SelectedIndex + 1

        ' End stops the whole application at once, not only this handler, so nothing further runs
        ' for these types.
        If Syur = 2 Or Syur = 5 Or Syur = 8 Or Syur = 9 Or Syur = 10 Or Syur = 11 Or Syur = 12 Or Syur = 15 Then
            MessageBox.Show("フリー版では使えません。")
            End
        End If

        ' Every branch below sets GroupBox1, but GroupBox2, GroupBox3, Label8 and ComboBox3 are
        ' set only in some, so their visibility stays as the previous selection left it. For
        ' example, GroupBox3 shown for type 13 stays shown after type 1 is chosen.
        If Syur = 7 Or Syur = 8 Or Syur = 9 Or Syur = 10 Then
            GroupBox1.Visible = False
        End If

        '材料選択
        If Syur = 1 Then
            ' id entries start at index 1, and imax says how many are used. The arrays end at
            ' index 100, so a list can hold at most 100 sizes.
            GroupBox1.Visible = True
            ' Only the text of id(k) is added, so ComboBox2 position k - 1 maps back to id(k).
            ' Reordering these entries changes what each Syur2 value refers to.
            id(1) = "150"
            id(2) = "180"
            id(3) = "240"
            id(4) = "300A"
            id(5) = "300B"
            id(6) = "300C"
            id(7) = "360A"
            id(8) = "360B"
            id(9) = "450"
            id(10) = "600"
            imax = 10
        End If

        If Syur = 2 Then
            GroupBox1.Visible = True
            id(1) = "250"
            id(2) = "300A"
            id(3) = "300B"
            id(4) = "300C"
            id(5) = "400A"
            id(6) = "400B"
            id(7) = "500A"
            id(8) = "500B"
            imax = 8
        End If

        If Syur = 3 Then
            ' Type 3 offers four sizes, so imax is 4 and ComboBox2 gets four items.
            GroupBox1.Visible = True
            id(1) = "250"
            id(2) = "300A"
            id(3) = "400A"
            id(4) = "500A"
            imax = 4
        End If

        If Syur = 4 Then
            GroupBox1.Visible = True
            id(1) = "200"
            id(2) = "250"
            id(3) = "300A"
            id(4) = "300B"
            id(5) = "350"
            id(6) = "400A"
            id(7) = "400B"
            id(8) = "400C"
            id(9) = "500A"
            id(10) = "500B"
            id(11) = "600A"
            imax = 11
        End If

        If Syur = 5 Then
            GroupBox1.Visible = True
            GroupBox2.Visible = True

            Label8.Visible = True
            ComboBox3.Visible = True

            id(1) = "300A"
            id(2) = "300B"
            id(3) = "350"
            id(4) = "400A"
            id(5) = "400B"
            id(6) = "400C"
            id(7) = "500A"
            id(8) = "600A"
            id(9) = "600B"
            id(10) = "600C"
            imax = 10

            ir(1) = "両面R　A種"
            ir(2) = "両面R　B種"
            ir(3) = "両面R　C種"
            ir(4) = "両面R　D種"
            ir(5) = "片面R　A種"
            ir(6) = "片面R　B種"
            ir(7) = "片面R　C種"
            jmax = 7

            For k = 1 To jmax
                ComboBox3.Items.Add(ir(k))
            Next
        End If

        If Syur = 6 Then
            GroupBox1.Visible = True
            id(1) = "180"
            id(2) = "240"
            id(3) = "300"
            id(4) = "360"
            id(5) = "400"
            id(6) = "450"
            id(7) = "500"
            id(8) = "600"
            id(9) = "700"
            id(10) = "800"
            imax = 10
        End If

        If Syur = 7 Then
            GroupBox1.Visible = False
            ' Type 7 has 19 entries, and each entry text is exactly what ComboBox2 shows.
            id(1) = "P1 - RC - D200"
            id(2) = "P1 - RC - D250"
            id(3) = "P1 - RC - D300"
            id(4) = "P1 - RC - D350"
            id(5) = "P1 - RC - D400"
            id(6) = "P1 - RC - D450"
            id(7) = "P1 - RC - D500"
            id(8) = "P1 - RC - D600"
            id(9) = "P1 - RC - D700"
            id(10) = "P1 - RC - D800"
            id(11) = "P1 - RC - D900"
            id(12) = "P1 - RC - D1000"
            id(13) = "P1 - RC - D1100"
            id(14) = "P1 - RC - D1200"
            id(15) = "P1 - RC - D1350"
            id(16) = "P1 - RC - D1500"
            id(17) = "P1 - RC - D1650"
            id(18) = "P1 - RC - D1800"
            id(19) = "P1 - RC - D2000"
            imax = 19
        End If


        If Syur = 8 Then
            GroupBox1.Visible = False
            id(1) = "P1 - PC - D500"
            id(2) = "P1 - PC - D600"
            id(3) = "P1 - PC - D700"
            id(4) = "P1 - PC - D800"
            id(5) = "P1 - PC - D900"
            id(6) = "P1 - PC - D1000"
            id(7) = "P1 - PC - D1100"
            id(8) = "P1 - PC - D1200"
            id(9) = "P1 - PC - D1350"
            id(10) = "P1 - PC - D1500"
            id(11) = "P1 - PC - D1650"
            id(12) = "P1 - PC - D1800"
            id(13) = "P1 - PC - D2000"
            imax = 13
        End If

        If Syur = 9 Then
            GroupBox1.Visible = False
            id(1) = "P2 - RC - D200"
            id(2) = "P2 - RC - D250"
            id(3) = "P2 - RC - D300"
            id(4) = "P2 - RC - D350"
            id(5) = "P2 - RC - D400"
            id(6) = "P2 - RC - D450"
            id(7) = "P2 - RC - D500"
            id(8) = "P2 - RC - D600"
            id(9) = "P2 - RC - D700"
            id(10) = "P2 - RC - D800"
            id(11) = "P2 - RC - D900"
            id(12) = "P2 - RC - D1000"
            id(13) = "P2 - RC - D1100"
            id(14) = "P2 - RC - D1200"
            id(15) = "P2 - RC - D1350"
            id(16) = "P2 - RC - D1500"
            id(17) = "P2 - RC - D1650"
            id(18) = "P2 - RC - D1800"
            id(19) = "P2 - RC - D2000"
            imax = 19
        End If

        If Syur = 10 Then
            GroupBox1.Visible = False
            id(1) = "P2 - PC - D500"
            id(2) = "P2 - PC - D600"
            id(3) = "P2 - PC - D700"
            id(4) = "P2 - PC - D800"
            id(5) = "P2 - PC - D900"
            id(6) = "P2 - PC - D1000"
            id(7) = "P2 - PC - D1100"
            id(8) = "P2 - PC - D1200"
            id(9) = "P1 - PC - D1350"
            id(10) = "P2 - PC - D1500"
            id(11) = "P2 - PC - D1650"
            id(12) = "P2- PC - D1800"
            id(13) = "P2 - PC - D2000"
            imax = 13
        End If

        If Syur = 11 Then
            GroupBox1.Visible = False
            id(1) = "P3 - D200"
            id(2) = "P3 - D250"
            id(3) = "P3 - D300"
            id(4) = "P3 - D350"
            id(5) = "P3 - D400"
            id(6) = "P3 - D450"
            id(7) = "P3 - D500"
            imax = 7
        End If

        If Syur = 12 Then
            GroupBox1.Visible = False
            id(1) = "P4 - D600"
            id(2) = "P4 - D700"
            id(3) = "P4 - D800"
            id(4) = "P4 - D900"
            id(5) = "P4 - D1000"
            imax = 5
        End If

        If Syur = 13 Then
            GroupBox3.Visible = True
            GroupBox1.Visible = True
            ' Type 13 is the only branch that shows GroupBox3. With 46 entries it also has the
            ' longest list, still within the 100 that id allows.
            id(1) = "600×600"
            id(2) = "700×700"
            id(3) = "800×800"
            id(4) = "900×600"
            id(5) = "900×900"
            id(6) = "1000×800"
            id(7) = "1000×1000"
            id(8) = "1000×1500"
            id(9) = "1100×1100"
            id(10) = "1200×800"
            id(11) = "1200×1000"
            id(12) = "1200×1200"
            id(13) = "1200×1500"
            id(14) = "1300×1300"
            id(15) = "1400×1400"
            id(16) = "1500×1000"
            id(17) = "1500×1200"
            id(18) = "1500×1500"
            id(19) = "1800×1200"
            id(20) = "1800×1500"
            id(21) = "1800×1800"
            id(22) = "2000×1500"
            id(23) = "2000×1800"
            id(24) = "2000×2000"
            id(25) = "2200×1800"
            id(26) = "2200×2200"
            id(27) = "2300×1500"
            id(28) = "2300×1800"
            id(29) = "2300×2000"
            id(30) = "2300×2300"
            id(31) = "2400×2000"
            id(32) = "2400×2400"
            id(33) = "2500×1500"
            id(34) = "2500×1800"
            id(35) = "2500×2000"
            id(36) = "2500×2500"
            id(37) = "2800×1500"
            id(38) = "2800×2000"
            id(39) = "2800×2500"
            id(40) = "2800×2800"
            id(41) = "3000×1500"
            id(42) = "3000×2000"
            id(43) = "3000×2500"
            id(44) = "3000×3000"
            id(45) = "3500×2000"
            id(46) = "3500×2500"
            imax = 46
        End If

        If Syur = 14 Then
            GroupBox1.Visible = False
            ' Label8 and ComboBox3 are hidden here, yet the list of seven kinds is still rebuilt.
            ' Clear comes first, so choosing this type again does not add duplicates.
            Label8.Visible = False
            ComboBox3.Visible = False
            id(1) = "PL1-B500-H150-T150"
            id(2) = "PL1-B500-H150-T200"
            id(3) = "PL1-B500-H150-T250"
            id(4) = "PL1-B500-H200-T150"
            id(5) = "PL1-B500-H200-T200"
            id(6) = "PL1-B500-H200-T250"
            id(7) = "PL1-B500-H250-T150"
            id(8) = "PL1-B500-H250-T200"
            id(9) = "PL1-B500-H250-T250"
            imax = 9

            '追加
            ir(1) = "両面R　A種"
            ir(2) = "両面R　B種"
            ir(3) = "両面R　C種"
            ir(4) = "両面R　D種"
            ir(5) = "片面R　A種"
            ir(6) = "片面R　B種"
            ir(7) = "片面R　C種"
            jmax = 7
            ComboBox3.Items.Clear()
            For k = 1 To jmax
                ComboBox3.Items.Add(ir(k))
            Next
            '追加ここまで
        End If

        If Syur = 15 Then
            GroupBox1.Visible = False
            Label8.Visible = False
            ComboBox3.Visible = False
            ' Type 15 hides ComboBox3 but leaves its items as they were.
            id(1) = "PL2-B500-H150-T150"
            id(2) = "PL2-B500-H150-T200"
            id(3) = "PL2-B500-H150-T250"
            id(4) = "PL2-B500-H200-T150"
            id(5) = "PL2-B500-H200-T200"
            id(6) = "PL2-B500-H200-T250"
            id(7) = "PL2-B500-H250-T150"
            id(8) = "PL2-B500-H250-T200"
            id(9) = "PL2-B500-H250-T250"
            imax = 9
        End If

        ' Clearing first makes the new list replace the previous type's sizes instead of being
        ' appended to them.
        ComboBox2.Items.Clear()
        ' When Syur matches no branch, for example 0 when the selection is cleared, imax stays 0
        ' and nothing is added.
        For k = 1 To imax
            ComboBox2.Items.Add(id(k))
        Next

    End Sub

    ''' <summary>
    ''' Only records the choice in Syur2; nothing is drawn or recalculated here.
    ''' </summary>
    Private Sub ComboBox2_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox2.SelectedIndexChanged
        ' This is 1-based like Syur, so it lines up with the id(k) index used to fill the list. A
        ' cleared selection gives 0.
        Syur2 = ComboBox2.SelectedIndex + 1

    End Sub
    ''' <summary>
    ''' Draws the cross-section of a gutter on its mortar and crushed-stone bed, then its dimensions
    ''' and leader notes. Lengths are drawn at real size divided by Scal and labelled after
    ''' multiplying back by Scal.
    ''' </summary>
    Public Sub Un1()
        ' Most inputs, such as b, b3 to b8, Bg, H, h1, h2, h4, h5 and Hmort, come from shared
        ' fields and are read as drawing lengths, since the labels multiply them by Scal. Scal and
        ' Mojis must also hold values before Un1 runs.
        Dim xc, save_b8, kaku1, enw, rr, save_fh1, refh2, organ As Double
        Dim EnArr(10, 10) As Double
        Dim jiyou As String
        Dim hx, hy As Double
        ' Each outline refills Fx and Fy from index 1, and no outline here uses more than ten
        ' points.
        Dim Fx(30), Fy(30) As Double

        ' The section is placed around sheet point 105,150. x = 0 is the centreline and y = 0 the
        ' underside of the gutter base, with the mortar and bed drawn below it.
        org(105, 150)

        '図形(構造)描き込み用レイヤーセット
        layer0("D-STR")

        ' Example: at Scal 10, rou is 50 / 10 = 5 units, and a gap of 30 units is labelled 300.
        mojisize = Mojis / Scal

        ' oft is divided by Scal wherever it is used, so dimension lines stand 20 real units off
        ' the outline, which is 2 units at Scal 10.
        oft = 20

        Dim rou As Double = 50 / Scal '角丸

        '---------------------------------------------------
        'まず側溝の描画から

        'まず基礎幅の逆転操作
        b2 = b3 + 5 + b4

        ' b8 and h5 are overwritten below, and their entry values are kept in save_b8 and save_fh1
        ' first. The geometry reads the saved copies, so each save must stay before its
        ' reassignment.
        save_b8 = b8
        ' From here b8 holds Bg, so any later reader of b8 sees the bed's side extension and not
        ' the entry value.
        b8 = Bg

        ' Hg and organ are fixed real sizes of 100 and 30, scaled down; at Scal 10 they are 10 and
        ' 3.
        Hg = 100 / Scal
        organ = 30 / Scal

        ' Example: H 30, h2 2, h1 3 and h4 5 give h3 = 30. With Hg 10 and organ 3, h5 = 5 + 30 + 3
        ' + 10 = 48.
        h3 = H + h2 + h1 - h4
        save_fh1 = h5
        h5 = h4 + h3 + organ + Hg
        ' This is half the width difference between the outside, b5 + 2 * b6, and the base b7.
        ' Point 3 uses the same value for x and y, giving a 45 degree chamfer.
        h6 = (b5 + 2 * b6 - b7) / 2

        ' The left outline walks from the centreline along the base, up a chamfer and the outer
        ' side, across the top and down the inner face, ending at point 10 near the floor.
        Fx(1) = 0
        Fy(1) = 0

        Fx(2) = -b7 / 2
        Fy(2) = 0

        Fx(3) = -b7 / 2 - h6
        Fy(3) = h6

        ' Point 4 sits at refh2, point 5 lies save_fh1 above it and point 6 lies h4 above that, so
        ' Fy(6) = H + h1 whatever save_fh1 and h4 are.
        refh2 = H + h1 - h4 - save_fh1

        enw = (b1 - (b6 * 2 + b5)) / 2

        ' xc interpolates the wall width along the taper (b - b5) / 2 / H per unit height.
        ' Example: b 30, b5 24, H 30, h4 5, save_fh1 10 and save_b8 6 give 0.1 * 15 + 6 + 12 =
        ' 19.5.
        xc = (b - b5) / 2 / H * (H - h4 - save_fh1) + save_b8 + b5 / 2

        Fx(4) = -xc
        Fy(4) = refh2

        ' Points 5 and 6 share x = -b / 2 - b3, so that edge is vertical and h4 tall.
        Fx(5) = -b / 2 - b3
        Fy(5) = Fy(4) + save_fh1

        Fx(6) = Fx(5)
        Fy(6) = Fy(5) + h4

        Fx(7) = Fx(6) + b3
        Fy(7) = Fy(6)
        up = Fy(6)

        ' Adding 0 / Scal leaves x unchanged, so the step from point 7 to point 8 is a vertical
        ' drop of h2 at x = -b / 2.
        Fx(8) = Fx(7) + 0 / Scal
        Fy(8) = Fy(7) - h2

        ' Point 9 lies b4 further in, at -b / 2 + b4.
        Fx(9) = Fx(8) + b4
        Fy(9) = Fy(8)

        ' Moves up the sloping inner wall by rou so the corner arc can start there. For b 30, b5
        ' 24, H 30 and rou 5, x shifts by 0.1 * 5 = 0.5.
        Fx(10) = -b5 / 2 - (b - b5) / H / 2 * (rou)
        Fy(10) = Fy(9) - H + (rou)
        ' These copies keep left-half positions after Fx and Fy are refilled, and the dimension
        ' calls at the end read several of them.
        lft = Fx(6)
        up = Fy(6)
        y1 = Fy(2)
        x2 = Fx(6)
        y2 = Fy(6)
        x3 = Fx(7)
        x4 = Fx(8)

        ' Left half, ten points. The right half below mirrors it point by point with the x signs
        ' reversed, so both lists must change together.
        Call kakou11(Fx, Fy, 10, Gasou, Thickness, col, OrgX, OrgY)

        ' The floor line at height h1 starts rou in from the foot of the inner face, leaving the
        ' corner to the arc, and ends at the centreline, where the right half continues it.
        Fx(1) = -b5 / 2 + rou
        Fy(1) = h1

        Fx(2) = 0
        Fy(2) = Fy(1)

        Call kakou11(Fx, Fy, 2, Gasou, Thickness, col, OrgX, OrgY)

        Fx(1) = Fx(10) + rou
        Fy(1) = (rou) + h1
        ' The centre sits rou above h1, so with radius rou the span from 180 to 270 reaches down
        ' to the floor height.
        kaku1 = 180
        rr = 270

        ' Rounds the lower inner corner between the wall end at point 10 and the floor line at
        ' height h1.
        Call arc2(Fx(1), Fy(1), rou, kaku1, rr, Gasou, Thickness, col, OrgX, OrgY)

        Fx(1) = 0
        Fy(1) = 0

        Fx(2) = b7 / 2
        Fy(2) = 0

        Fx(3) = b7 / 2 + h6
        Fy(3) = h6


        enw = (b1 - (b6 * 2 + b5)) / 2

        Fx(4) = xc
        Fy(4) = refh2

        Fx(5) = b / 2 + b3
        Fy(5) = Fy(4) + save_fh1

        Fx(6) = Fx(5)
        Fy(6) = Fy(5) + h4

        rgt = Fx(6)

        Fx(7) = Fx(6) - b3
        Fy(7) = Fy(6)

        Fx(8) = Fx(7) - 0 / Scal
        Fy(8) = Fy(7) - h2

        Fx(9) = Fx(8) - b4
        Fy(9) = Fy(8)

        Fx(10) = b5 / 2 + (b - b5) / H / 2 * (rou)
        Fy(10) = Fy(9) - H + (rou)

        rgt = Fx(6)
        ' y9 is the base at 0 and y7 the top at H + h1. With y8 = h1 set below, the right-side
        ' dimensions split the height into h1 and H; at Scal 10 with h1 3 and H 30 the labels read
        ' 30 and 300.
        y9 = Fy(2)
        y7 = Fy(6)
        x7 = Fx(6)
        x6 = Fx(7)
        x5 = Fx(8)


        Call kakou11(Fx, Fy, 10, Gasou, Thickness, col, OrgX, OrgY)

        Fx(1) = b5 / 2 - rou
        Fy(1) = h1

        Fx(2) = 0
        Fy(2) = Fy(1)
        y8 = Fy(2)

        Call kakou11(Fx, Fy, 2, Gasou, Thickness, col, OrgX, OrgY)

        Fx(1) = Fx(10) - rou
        Fy(1) = (rou) + h1
        ' The mirrored span, 270 to 360, rounds the right corner the same way.
        kaku1 = 270
        rr = 360

        Call arc2(Fx(1), Fy(1), rou, kaku1, rr, Gasou, Thickness, col, OrgX, OrgY)


        ' The mortar layer is a closed rectangle b7 wide under the base, from y 0 down to -Hmort.
        ' x10 and x11 keep its edges for the bottom dimensions.
        Fx(1) = -b7 / 2
        Fy(1) = 0
        Fx(2) = Fx(1) + b7
        Fy(2) = Fy(1)

        Fx(3) = Fx(2)
        Fy(3) = Fy(2) - Hmort


        Fx(4) = Fx(3) - b7
        Fy(4) = Fy(3)

        Fx(5) = Fx(4)
        Fy(5) = Fy(4) + Hmort
        x10 = Fx(1)
        x11 = Fx(2)


        Call kakou11(Fx, Fy, 5, Gasou, Thickness, col, OrgX, OrgY)

        Fx(1) = -b7 / 2 - Bg
        Fy(1) = -Hmort
        ' lft and rgt are reset here to the bed edges, so the side dimension lines below are
        ' offset from the bed and not from the gutter.
        lft = Fx(1)

        ' The bed is Bg wider than the mortar on each side and Hg deep below it. Example: b7 60
        ' and Bg 10 give a width of 80, labelled 800 at Scal 10.
        Fx(2) = Fx(1) + b7 + 2 * Bg
        Fy(2) = Fy(1)
        rgt = Fx(2)

        Fx(3) = Fx(2)
        Fy(3) = Fy(2) - Hg


        Fx(4) = Fx(3) - b7 - 2 * Bg
        Fy(4) = Fy(3)

        Fx(5) = Fx(4)
        Fy(5) = Fy(4) + Hg
        x12 = Fx(1)
        x13 = Fx(2)
        y12 = Fy(1)
        y14 = Fy(4)
        x14 = Fx(4)
        down = Fy(3)


        ' Fx/Fy now hold the bed outline. The hatch loops below read points 3 and 4, its lower
        ' corners, so Fx and Fy must not be reused before those loops.
        Call kakou11(Fx, Fy, 5, Gasou, Thickness, col, OrgX, OrgY)

        '図の表示はここまで

        'En(上から,左から)

        Kas = CInt(Hg * Scal / 50)
        ' Hg * Scal is always 100, so Kas = 100 / 50 = 2. Two rows of circles of radius 25 at 50
        ' spacing fill the bed height.
        For i = 1 To 3
            For j = 1 To Kas
                ' Centres fall 25, 75 and 125 real units in from the lower-left corner and 25 and
                ' 75 up from the bed bottom. Each is divided by Scal, so the pattern keeps its
                ' real spacing at any scale.
                xx1 = Fx(4) + 25 * (i * 2 - 1) / Scal
                yy1 = Fy(4) + 25 * (2 * j - 1) / Scal
                Call en(xx1, yy1, 25 / Scal, col, OrgX, OrgY)
            Next
        Next

        ' A partial circle at 175 from each lower corner, one step past the three full circles at
        ' 25, 75 and 125.
        kaku1 = 60
        rr = 300

        For j = 1 To Kas
            xx1 = Fx(4) + 175 / Scal
            yy1 = Fy(4) + 25 * (2 * j - 1) / Scal
            Call arc2(xx1, yy1, 25 / Scal, kaku1, rr, Gasou, Thickness, col, OrgX, OrgY)
        Next

        For i = 1 To 3
            For j = 1 To Kas
                ' Mirrors the left loops from the lower-right corner Fx(3), stepping leftward.
                xx1 = Fx(3) - 25 * (i * 2 - 1) / Scal
                yy1 = Fy(3) + 25 * (2 * j - 1) / Scal
                Call en(xx1, yy1, 25 / Scal, col, OrgX, OrgY)
            Next
        Next


        kaku1 = 240
        ' 240 and 120 are the 60 and 300 pair turned by 180 degrees, for the mirrored position 175
        ' in from the right corner.
        rr = 120

        For j = 1 To Kas
            xx1 = Fx(3) - 175 / Scal
            yy1 = Fy(3) + 25 * (2 * j - 1) / Scal
            Call arc2(xx1, yy1, 25 / Scal, kaku1, rr, Gasou, Thickness, col, OrgX, OrgY)
        Next


        Call layer0("D-STR-DIM")

        ' Str puts a leading space before a positive number, and Trim removes it so the label is
        ' centred on its true length.
        jiyou = VB.Trim(Str(Math.Abs(y14 - y12) * Scal))
        ' This first left dimension is the bed depth from y12 to y14, which is Hg, so it always
        ' reads 100. Labels stand 100 real units plus oft outside lft; at Scal 10 that is 12 units
        ' left of the bed.
        hx = lft - 100 / Scal - oft / Scal
        ' The label is centred along the dimension line, with mojisize times the character count
        ' taken as its length.
        hy = (y14 + y12) / 2 - mojisize * Len(jiyou) / 2

        Call SnpoV(lft - oft / Scal, y14, lft - oft / Scal, y12, lft - 100 / Scal, y14, hx, hy, mojisize, jiyou, "KANJI", Gasou, Thickness, col, OrgX, OrgY)

        ' Mortar depth from y 0 down to -Hmort, labelled Hmort * Scal.
        jiyou = VB.Trim(Str(Math.Abs(y12 - y1) * Scal))
        hx = lft - 100 / Scal - oft / Scal
        hy = (y12 + y1) / 2 - mojisize * Len(jiyou) / 2

        Call SnpoV(lft - oft / Scal, y12, lft - oft / Scal, y1, lft - 100 / Scal, y12, hx, hy, mojisize, jiyou, "KANJI", Gasou, Thickness, col, OrgX, OrgY)


        ' y1 is the base at 0 and y2 the top at H + h1, so this reads (H + h1) * Scal.
        jiyou = VB.Trim(Str(Math.Abs(y1 - y2) * Scal))
        hx = lft - 100 / Scal - oft / Scal
        hy = (y1 + y2) / 2 - mojisize * Len(jiyou) / 2

        Call SnpoV(lft - oft / Scal, y1, lft - oft / Scal, y2, lft - 100 / Scal, y1, hx, hy, mojisize, jiyou, "KANJI", Gasou, Thickness, col, OrgX, OrgY)


        ' The overall height, Hg + Hmort + H + h1, is placed 200 out so it clears the three
        ' stacked labels at 100.
        jiyou = VB.Trim(Str(Math.Abs(y14 - y2) * Scal))
        hx = lft - 200 / Scal - oft / Scal
        hy = (y14 + y2) / 2 - mojisize * Len(jiyou) / 2

        Call SnpoV(lft - oft / Scal, y14, lft - oft / Scal, y2, lft - 200 / Scal, y14, hx, hy, mojisize, jiyou, "KANJI", Gasou, Thickness, col, OrgX, OrgY)


        ' x2 to x3 spans b3 at the top left.
        jiyou = VB.Trim(Str(Math.Abs(x2 - x3) * Scal))

        hy = (up) + 100 / Scal + oft / Scal
        hx = (x2 + x3) / 2 - mojisize * Len(jiyou) / 2

        Call SnpoH(x2, (up) + oft / Scal, x3, (up) + oft / Scal, x2, (up) + 100 / Scal, hx, hy, mojisize, jiyou, "KANJI", Gasou, Thickness, col, OrgX, OrgY)

        ' x3 = -b / 2 and x6 = b / 2, so the span is b and the label is built from b directly.
        jiyou = VB.Trim(Str(b * Scal))

        hy = (up) + 100 / Scal + oft / Scal
        hx = (x3 + x6) / 2 - mojisize * Len(jiyou) / 2

        Call SnpoH(x3, (up) + oft / Scal, x6, (up) + oft / Scal, x3, (up) + 100 / Scal, hx, hy, mojisize, jiyou, "KANJI", Gasou, Thickness, col, OrgX, OrgY)

        ' x6 to x7 is b3 at the top right.
        jiyou = VB.Trim(Str(Math.Abs(x6 - x7) * Scal))

        hy = (up) + 100 / Scal + oft / Scal
        hx = (x6 + x7) / 2 - mojisize * Len(jiyou) / 2

        Call SnpoH(x6, (up) + oft / Scal, x7, (up) + oft / Scal, x6, (up) + 100 / Scal, hx, hy, mojisize, jiyou, "KANJI", Gasou, Thickness, col, OrgX, OrgY)

        ' The overall top width, b + 2 * b3, is placed 200 above so it clears the three labels at
        ' 100.
        jiyou = VB.Trim(Str(Math.Abs(x2 - x7) * Scal))

        hy = (up) + 200 / Scal + oft / Scal
        hx = (x2 + x7) / 2 - mojisize * Len(jiyou) / 2

        Call SnpoH(x2, (up) + oft / Scal, x7, (up) + oft / Scal, x2, (up) + 200 / Scal, hx, hy, mojisize, jiyou, "KANJI", Gasou, Thickness, col, OrgX, OrgY)


        jiyou = VB.Trim(Str(Math.Abs(y9 - y8) * Scal))
        hx = (rgt) + 100 / Scal - oft / Scal
        hy = (y8 + y9) / 2 - mojisize * Len(jiyou) / 2

        Call SnpoV((rgt) + oft / Scal, y9, (rgt) + oft / Scal, y8, (rgt) + 100 / Scal, y9, hx, hy, mojisize, jiyou, "KANJI", Gasou, Thickness, col, OrgX, OrgY)

        jiyou = VB.Trim(Str(Math.Abs(y8 - y7) * Scal))
        hx = (rgt) + 100 / Scal - oft / Scal
        hy = (y8 + y7) / 2 - mojisize * Len(jiyou) / 2

        Call SnpoV((rgt) + oft / Scal, y8, (rgt) + oft / Scal, y7, (rgt) + 100 / Scal, y8, hx, hy, mojisize, jiyou, "KANJI", Gasou, Thickness, col, OrgX, OrgY)

        ' The bottom dimensions hang below down, the bed bottom: Bg, then b7, then Bg, then the
        ' overall b7 + 2 * Bg placed 200 below.
        jiyou = VB.Trim(Str(Math.Abs(x14 - x10) * Scal))
        hy = (down) - 100 / Scal + oft / Scal
        hx = (x14 + x10) / 2 - mojisize * Len(jiyou) / 2

        Call SnpoH(x14, (down) - oft / Scal, x10, (down) - oft / Scal, x14, (down) - 100 / Scal, hx, hy, mojisize, jiyou, "KANJI", Gasou, Thickness, col, OrgX, OrgY)

        jiyou = VB.Trim(Str(Math.Abs(x10 - x11) * Scal))
        hy = (down) - 100 / Scal + oft / Scal
        hx = (x10 + x11) / 2 - mojisize * Len(jiyou) / 2

        Call SnpoH(x10, (down) - oft / Scal, x11, (down) - oft / Scal, x10, (down) - 100 / Scal, hx, hy, mojisize, jiyou, "KANJI", Gasou, Thickness, col, OrgX, OrgY)

        jiyou = VB.Trim(Str(Math.Abs(x11 - x13) * Scal))
        hy = (down) - 100 / Scal + oft / Scal
        hx = (x11 + x13) / 2 - mojisize * Len(jiyou) / 2

        Call SnpoH(x11, (down) - oft / Scal, x13, (down) - oft / Scal, x11, (down) - 100 / Scal, hx, hy, mojisize, jiyou, "KANJI", Gasou, Thickness, col, OrgX, OrgY)


        jiyou = VB.Trim(Str(Math.Abs(x14 - x13) * Scal))
        hy = (down) - 200 / Scal + oft / Scal
        hx = (x14 + x13) / 2 - mojisize * Len(jiyou) / 2

        Call SnpoH(x14, (down) - oft / Scal, x13, (down) - oft / Scal, x14, (down) - 200 / Scal, hx, hy, mojisize, jiyou, "KANJI", Gasou, Thickness, col, OrgX, OrgY)


        Call layer0("D-STR-HTXT")

        '引出し
        xx1 = 3 * x11 / 4
        ' The 20 and 7 offsets are in sheet millimetres and not divided by Scal, so the leader
        ' keeps the same size at every scale.
        yy1 = (y12 + y11) / 2
        ' xx1 lies three quarters of the way from the centreline to the mortar's right edge x11,
        ' and from there the leader runs 20 right and 7 down, then 20 level.
        xx2 = xx1 + 20
        yy2 = yy1 - 7 '引出し線の横線の長さ
        xx3 = xx2 + 20
        yy3 = yy2

        Call Dlead1(xx1, yy1, xx2, yy2, xx3, yy3, Gasou, Thickness, col, OrgX, OrgY)

        ' Text height is 50 / Scal, the same scaling rule as the other drawing sizes.
        Heights = 50 / Scal

        kaku = 0
        jiyou = "敷モルタル"
        ' The text runs along the horizontal leg from xx2 to xx3 at its height.
        Call Titles2(xx2, (yy2 + yy3) / 2, xx3, (yy2 + yy3) / 2, Heights, kaku, jiyou, "KANJI", OrgX, OrgY)

        '引出し
        xx1 = 3 * x13 / 4
        ' The second leader starts at mid-depth of the bed, three quarters of the way out toward
        ' its right edge x13, and drops 20 before its horizontal leg.
        yy1 = (y12 + y14) / 2
        xx2 = xx1 + 20
        yy2 = yy1 - 20 '引出し線の横線の長さ
        xx3 = xx2 + 20
        yy3 = yy2

        Call Dlead1(xx1, yy1, xx2, yy2, xx3, yy3, Gasou, Thickness, col, OrgX, OrgY)

        Heights = 50 / Scal

        kaku = 0
        jiyou = "再生クラッシャラン"
        Call Titles2(xx2, (yy2 + yy3) / 2, xx3, (yy2 + yy3) / 2, Heights, kaku, jiyou, "KANJI", OrgX, OrgY)

    End Sub

End Class
