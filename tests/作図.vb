Imports System.IO
Imports Xunit

' WinForms under Mono wants one window at a time: the tests run one after another.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Opens Form1 as the program does, chooses the product type (after 前の種類, where one is given)
''' and size, lets the test type its inputs, presses Button1 and returns the lines of the tani.dxf
''' that it wrote.
''' </summary>
Friend Module 作図
    Function 描く(種類 As String, 寸法 As String, Optional 入力 As Action(Of tanisuryo.Form1) = Nothing, Optional 前の種類 As String = Nothing) As String()
        Directory.SetCurrentDirectory(AppDomain.CurrentDomain.BaseDirectory)
        File.Delete("tani.dxf")
        Using f As New tanisuryo.Form1
            f.Show()
            If 前の種類 IsNot Nothing Then f.ComboBox1.SelectedItem = 前の種類
            f.ComboBox1.SelectedItem = 種類
            f.ComboBox2.SelectedItem = 寸法
            If 入力 IsNot Nothing Then 入力(f)
            f.Button1.PerformClick()
        End Using
        Return File.ReadAllLines("tani.dxf")
    End Function
End Module
