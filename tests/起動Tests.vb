Imports Xunit

Public Class 起動Tests
    <Fact>
    Sub 製品の種類が並び入力欄は隠れて始まる()
        Using f As New tanisuryo.Form1
            f.Show()
            Assert.Equal({"PU1", "PU2", "PU3", "DoA", "DoB", "U", "P1RC", "P1PC", "P2RC", "P2PC", "P3", "P4", "cbox", "PL1", "PL2"},
                         f.ComboBox1.Items.Cast(Of String)())
            ' The three input groups, Label8 and ComboBox3 must all start hidden.
            Assert.False(f.GroupBox1.Visible)
            Assert.False(f.GroupBox2.Visible)
            Assert.False(f.GroupBox3.Visible)
            Assert.False(f.Label8.Visible)
            Assert.False(f.ComboBox3.Visible)
        End Using
    End Sub
End Class
