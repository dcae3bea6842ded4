Public Class Form1Tests
    Implements IDisposable

    Private ReadOnly Form1 As Form1

    Public Sub New()
        Form1 = Al_Baheth.My.MyProject.Forms.Form1
        Form1.Show()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Al_Baheth.My.MyProject.Forms.Form1 = Nothing
    End Sub

    <Fact>
    Public Sub StartedFormHoldsEverySurahWithTheFirstSelected()
        Assert.Equal(AppName, Form1.Text)
        Assert.Equal(114, Form1.ComboBox1.Items.Count)
        Assert.Equal("الناس", Form1.ComboBox1.Items(113))
        Assert.Equal(Enumerable.Range(1, 114), Form1.ComboBox2.Items.Cast(Of Integer))
        Assert.Equal(0, Form1.ComboBox1.SelectedIndex)
        Assert.Equal(0, Form1.ComboBox2.SelectedIndex)
    End Sub
End Class
