Imports Xunit

Public Class 選択Tests
    <Fact>
    Sub 種類を選ぶと寸法と入力欄が出る()
        Using f As New tanisuryo.Form1
            f.Show()
            ' Choosing cbox must fill ComboBox2 with 46 sizes, 600×600 first, and show GroupBox1
            ' and GroupBox3 but not GroupBox2.
            f.ComboBox1.SelectedItem = "cbox"
            Assert.Equal(46, f.ComboBox2.Items.Count)
            Assert.Equal("600×600", f.ComboBox2.Items(0))
            Assert.True(f.GroupBox1.Visible)
            Assert.True(f.GroupBox3.Visible)
            Assert.False(f.GroupBox2.Visible)
        End Using
    End Sub

    <Fact>
    Sub 種類を変えると寸法は新しい種類のものだけになる()
        ' 描く selects PU1, then DoA, before calling this check, so ComboBox2 must hold only DoA's
        ' eleven sizes, with the first one selected.
        Dim dxf = 描く("DoA", "200", Sub(f)
                                         Assert.Equal({"200", "250", "300A", "300B", "350", "400A", "400B", "400C", "500A", "500B", "600A"},
                                                      f.ComboBox2.Items.Cast(Of String)())
                                         Assert.Equal(0, f.ComboBox2.SelectedIndex)
                                     End Sub, 前の種類:="PU1")
        Assert.Contains("管渠型側溝DOA 200(B200-H200)", dxf)
    End Sub
End Class
