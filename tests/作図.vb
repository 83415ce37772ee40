Imports System.IO
Imports Xunit

' WinForms under Mono wants one window at a time: the tests run one after another.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Opens Form1 as the program does, chooses the product type (after 前の種類, where one is given)
''' and size, lets the test type its inputs, presses Button1 and returns the lines of the tani.dxf
''' that it wrote. With 前の寸法, the same window first draws 前の種類 in that size.
''' </summary>
Friend Module 作図
    Function 描く(種類 As String, 寸法 As String, Optional 入力 As Action(Of tanisuryo.Form1) = Nothing, Optional 前の種類 As String = Nothing, Optional 前の寸法 As String = Nothing) As String()
        Directory.SetCurrentDirectory(AppDomain.CurrentDomain.BaseDirectory)
        File.Delete("tani.dxf")
        Using f As New tanisuryo.Form1
            f.Show()
            If 前の種類 IsNot Nothing Then f.ComboBox1.SelectedItem = 前の種類
            If 前の寸法 IsNot Nothing Then
                f.ComboBox2.SelectedItem = 前の寸法
                If 入力 IsNot Nothing Then 入力(f)
                f.Button1.PerformClick()
            End If
            f.ComboBox1.SelectedItem = 種類
            f.ComboBox2.SelectedItem = 寸法
            If 入力 IsNot Nothing Then 入力(f)
            f.Button1.PerformClick()
        End Using
        Return File.ReadAllLines("tani.dxf")
    End Function

    ''' <summary>
    ''' The DXF's records in order: the name after each group code 0, and its code/value pairs
    ''' looked up by code, trimmed.
    ''' </summary>
    Function 図形(dxf As String()) As List(Of (名前 As String, 値 As ILookup(Of String, String)))
        Dim 全 As New List(Of (名前 As String, 値 As ILookup(Of String, String)))
        Dim n = 0
        Do While n < dxf.Length - 1
            Dim 先 = n + 2
            Do While 先 < dxf.Length - 1 AndAlso dxf(先).Trim() <> "0"
                先 += 2
            Loop
            Dim 組 = Enumerable.Range(0, (先 - n - 2) \ 2).Select(Function(k) (dxf(n + 2 + 2 * k).Trim(), dxf(n + 3 + 2 * k).Trim()))
            全.Add((dxf(n + 1).Trim(), 組.ToLookup(Function(p) p.Item1, Function(p) p.Item2)))
            n = 先
        Loop
        Return 全
    End Function
End Module
