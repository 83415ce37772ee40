' Declares the state of a Windows Forms form: its designer-held controls, a large set of
' class-level Double and String fields for sizes, coordinates and text settings, an OLE DB
' connection, command and reader, and fixed-size arrays for line types, text styles and polyline
' points. Because every field lives at class level, values set in one event handler stay visible
' to every other method of the partial class until overwritten. The constructor builds the base
' form and then calls InitializeComponent. Dispose releases the components container before
' handing off to the base form.
Imports System.Runtime.InteropServices
Imports Microsoft.Win32
Imports System.Data.OleDb
Imports System.Math
Imports VB = Microsoft.VisualBasic

Partial Public Class Form1
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' WithEvents lets Handles clauses elsewhere in the partial class bind to these controls, and
    ''' assigning a new instance to a field moves those handlers onto it.
    ''' </summary>
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox2 As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents 製品の選択 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents TextBox4 As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents ComboBox3 As System.Windows.Forms.ComboBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents TextBox5 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox6 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox7 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox8 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox9 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox10 As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents TextBox11 As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents TextBox12 As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label

    ''' <summary>
    ''' In VB.NET the trailing As Double applies to every name in the list, so all eight are Double,
    ''' private to the form and start at 0.
    ''' </summary>
    Dim b1, b2, b3, b4, b5, b6, b7, b8 As Double
    Dim h1, h2, h3, h4, h5, h6 As Double

    Dim t1 As Double
    Dim h11 As Double
    Dim h22 As Double
    Dim h33 As Double
    Dim h44 As Double
    Dim b11 As Double
    Dim b22 As Double
    Dim jj As Double
    Dim kk As Double
    Dim L1 As Double
    Dim t11 As Double
    Dim t22 As Double
    Dim t33 As Double
    Dim cc As Double
    Dim b33 As Double
    Dim b44 As Double
    ''' <summary>
    ''' String fields start as Nothing, not as an empty string, until code assigns them.
    ''' </summary>
    Dim block1 As String
    Dim Gasou As String
    Dim Conc1, Kiso1, Waku1, Kansu1 As Double
    Dim R1d1 As String
    Dim R1h1 As Double
    Dim R1t1 As Double
    Dim R2d1 As String
    Dim R2h1 As Double
    Dim R2l1 As Double
    Dim R2t1 As Double
    Dim R3d1 As String
    Dim R3h1 As Double
    Dim R3l1 As Double
    Dim R3t1 As Double
    Dim R3w1 As Double
    Dim total1 As Double
    Dim namae As String
    Dim Names As String
    Dim Kigo As String      '製品の記号
    ''' <summary>
    ''' The connection and command are created along with the form but have no connection string or
    ''' command text yet; those must be set before Open or Execute, while rs stays Nothing until a
    ''' reader is assigned.
    ''' </summary>
    Dim cn As New OleDbConnection    'データベースへの接続
    Dim cmds As New OleDbCommand     'データベースへのコマンド
    Dim rs As OleDbDataReader        'データベースの読み込み
    ''' <summary>
    ''' VB array bounds are upper bounds, so ditch and syurui each hold 51 entries, indices 0 to 50.
    ''' </summary>
    Dim ditch(50) As String
    Dim syurui(50) As String
    ''' <summary>
    ''' Inside this class, an unqualified Pi resolves to this field rather than the imported
    ''' Math.PI, so it reads 0 until code assigns it.
    ''' </summary>
    Dim Pi As Double
    Dim Syur As Integer
    Dim Syur2 As Integer
    Dim Syur3 As Integer
    Dim OrgX As Double
    Dim OrgY As Double
    Dim BKiso As Double
    Dim HKiso As Double
    Dim GH As Double
    Dim FH As Double
    Dim Hmort As Double
    Dim Bg As Double
    Dim Hg As Double
    Dim Hm As Double
    Dim Hc As Double
    Dim Bc As Double
    Dim CMD As String

    Dim fileno As Integer
    ''' <summary>
    ''' rss has 11 slots, indices 0 to 10.
    ''' </summary>
    Dim rss(10) As String
    Dim cmd1 As String
    Dim cmd5 As String
    Dim cmd6 As String
    Dim col As Integer
    Dim dx As Double
    Dim dy As Double
    Dim fx1 As Double
    Dim fy1 As Double
    ''' <summary>
    ''' These counters are shared by the whole form, so a method that loops on i or j and calls
    ''' another method looping on the same name has its count overwritten.
    ''' </summary>
    Dim i As Integer
    Dim j As Integer
    Dim xn As Double
    Dim yn As Double
    Dim xm As Double
    Dim ym As Double
    Dim Ptext As String
    Dim mojikeisuu As Double
    Dim suutih As Double
    Dim Thickness As Double
    Dim mojisize As Double
    Dim Heights As Double
    '*********************AutoCAD用テキスト処理**********************
    Dim Kisoatu, Kisohaba As Double
    Dim Morutaruatu As Double
    Dim KisoConB, KisoConH As Double
    Dim FmortB, FkisoB, FsaisB As Double
    Dim FmortH, FkisoH, FsaisH As Double
    Dim MojiStyle As String
    '**************************************************************
    '動的配列の定義
    Dim b, H As Double
    ''' <summary>
    ''' As with b1 to b8, each name in these lists is a Double starting at 0.
    ''' </summary>
    Dim a1, c1, d1, e1, f1, g1 As Double
    Dim a2, R1, c2, d2, e2, rr, f2, g2, r2, i2, j2, k2 As Double
    Dim a3, c3, d3, e3, r3, d31, e31, f3, g3, i3, j3, k3 As Double


    '動的配列の定義
    Dim BL As Double


    '文字、シンボルの高さの定義と使用上の注意 
    Dim Scal As Double       'Scalはアウトプットの時の 
    Dim Yasen As Double      '野線のためのスケールファクター
    Dim Mojis As Double      'Mojisはインプットした時の図面上の文字の高さ
    Dim oft As Double

    '文字、シンボルの高さの定義と使用上の注意 
    Dim Kas As Integer

    'F1の定義
    Dim y1 As Double
    ''' <summary>
    ''' Coordinate pairs, each 0 until assigned.
    ''' </summary>
    Dim x2 As Double
    Dim y2 As Double
    Dim x3 As Double
    Dim y3 As Double
    Dim x4 As Double
    Dim y4 As Double
    Dim x5 As Double
    Dim y5 As Double
    Dim x6 As Double
    Dim y6 As Double
    Dim x7 As Double
    Dim y7 As Double
    Dim x8 As Double
    Dim y8 As Double
    Dim x9 As Double
    Dim y9 As Double
    Dim x10 As Double
    Dim y10 As Double
    Dim x11 As Double
    Dim y11 As Double
    Dim x12 As Double
    Dim y12 As Double
    Dim x13 As Double
    Dim y13 As Double
    Dim x14 As Double
    Dim y14 As Double
    Dim x15 As Double
    Dim y15 As Double
    Dim x16 As Double
    Dim y16 As Double
    Dim x17 As Double
    Dim y17 As Double
    Dim x18 As Double
    Dim y18 As Double
    Dim x19 As Double
    Dim y19 As Double
    Dim x20 As Double
    Dim y20 As Double
    Dim x21 As Double
    Dim y21 As Double
    Dim x22 As Double
    Dim y22 As Double
    Dim x23 As Double
    Dim y23 As Double
    Dim x24 As Double
    Dim y24 As Double
    Dim x25 As Double
    Dim y25 As Double
    Dim x26 As Double
    Dim y26 As Double
    Dim x27 As Double
    Dim y27 As Double
    Dim x28 As Double
    Dim y28 As Double
    Dim x29 As Double
    Dim y29 As Double
    Dim x30 As Double
    Dim y30 As Double
    Dim x31 As Double
    Dim y31 As Double
    Dim x32 As Double
    Dim y32 As Double
    Dim x33 As Double
    Dim y33 As Double
    Dim x34 As Double
    Dim y34 As Double
    Dim x35 As Double
    Dim y35 As Double
    Dim x36 As Double
    Dim y36 As Double
    Dim x37 As Double
    Dim y37 As Double
    Dim x38 As Double
    Dim y38 As Double
    Dim x39 As Double
    Dim y39 As Double
    Dim x40 As Double
    Dim y40 As Double
    'F2の定義
    Dim xx1 As Double
    Dim yy1 As Double
    Dim xx2 As Double
    Dim yy2 As Double
    Dim xx3 As Double
    Dim yy3 As Double


    '野線の種類のリスト  line type list
    Dim Lytyp(20) As Integer    '野線の種類の番号は 0,1,2,3の中からいずれか
    Dim Lynam(20) As String     '野線の種類の名前
    Dim Lyclr(20) As Integer    '野線の色番号
    Dim Lythk(20) As Double     '野線の太さ

    'textスタイルのリストの定義
    Dim stynam(10) As String    ' 書体の名前
    ''' <summary>
    ''' stynam and styfont both have 11 slots, indices 0 to 10.
    ''' </summary>
    Dim styfont(10) As String   '書体ファイルの名前

    'F4の定義
    Dim Lnu As Integer
    ''' <summary>
    ''' px and py hold 31 points each; index 30 is the last, and index 31 throws
    ''' IndexOutOfRangeException.
    ''' </summary>
    Dim px(30) As Double        'ポリラインの座標の配列番号は0から
    Dim py(30) As Double

    Dim kaku As Double

    Dim style As String
    ''' <summary>
    ''' Private here gives the same access as the Dim fields above.
    ''' </summary>
    Private lft As Double
    Private rgt As Double
    Private up As Double
    Private down As Double

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' The controls stay Nothing until InitializeComponent runs, so any setup that touches them has
    ''' to come after that call.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'この呼び出しは Windows フォーム デザイナで必要です。
        InitializeComponent()
    End Sub

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' When disposing is False, the call comes from finalization, and the managed components
        ' are left alone.
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' The base form's cleanup runs whether disposing is True or False.
        MyBase.Dispose(disposing)
    End Sub
End Class
