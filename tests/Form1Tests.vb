' Drives Form1 as the program starts it.
Public Class Form1Tests
    Implements IDisposable

    Private ReadOnly form As New Cunet_CUIO_SwBox3.Form1()

    Public Sub New()
        form.Show()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        form.Close()
    End Sub

    Private Function Find(Of T As Control)(ByVal name As String) As T
        Return DirectCast(form.Controls.Find(name, True)(0), T)
    End Function

    Private Function Text(ByVal name As String) As String
        Return Find(Of Control)(name).Text
    End Function

    <Fact>
    Public Sub OpensStoppedWithCountersAtZero()
        Assert.Equal("CUIO SW BOX3", form.Text)
        Assert.Equal("Start", Text("Button_Start"))
        Assert.False(Find(Of Panel)("Panel1").Enabled)
        Assert.Equal("", Find(Of StatusStrip)("StatusStrip1").Items(0).Text)
        Assert.Equal({"0", "0", "0"}, {Text("Label_GreenCount"), Text("Label_YellowCount"), Text("Label_RedCount")})
    End Sub
End Class
