Imports System.Net
Imports System.Windows.Forms
Imports Xunit

Public Class FormTests

    <Fact>
    Public Sub StartWithStationOutOfReachKeepsWaitingTextAndDot()
        WebRequest.DefaultWebProxy = New WebProxy("http://127.0.0.1:9")
        Dim form As New Form1()
        Dim shown As Boolean = False
        AddHandler form.Shown, Sub() shown = True
        form.Show()
        Dim deadline = DateTime.Now.AddSeconds(20)
        Do Until shown OrElse DateTime.Now > deadline
            Application.DoEvents()
        Loop
        Assert.True(shown)
        Assert.Equal("Prosím čekejte ...", form.Label1.Text)
        Assert.True(form.OvalShape1.Visible)
        form.Close()
    End Sub
End Class
