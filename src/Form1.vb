' Downloads a text response from a web endpoint, cuts four values out of it by plain string
' splitting, and shows them in four labels. The first load runs on the UI thread when the form is
' shown. Later loads run on a background worker that a timer tick starts whenever no run is in
' progress. OvalShape1 acts as a busy dot: shown while loading, hidden after a successful load,
' and left visible on failure.
Imports System.ComponentModel
Imports System.IO
Imports System.Net

Public Class Form1

    ''' <summary>
    ''' Matches SetLabelText's signature so that method can pass itself to Label.Invoke.
    ''' </summary>
    Public Delegate Sub SetLabelTextInvoker(ByVal label As Label, ByVal Text As String)

    Private Sub Form1_Show(sender As Object, e As EventArgs) Handles Me.Shown
        ' Processing pending messages lets the placeholder labels and the dot paint before the
        ' blocking download.
        Application.DoEvents()
        Try
            LoadProgram()
        Catch ex As Exception
            OvalShape1.Visible = True
            Exit Sub
        End Try
        OvalShape1.Visible = False
    End Sub

    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Label0.Text = String.Empty
        Label1.Text = "Prosím čekejte ..."
        Label2.Text = String.Empty
        Label3.Text = String.Empty
        OvalShape1.Visible = True
    End Sub

    Private Sub BackgroundWorker1_DoWork(sender As Object, e As DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        Call LoadProgram()
    End Sub

    ''' <summary>
    ''' Called from both the UI thread and the worker thread. Off the UI thread, Invoke re-enters
    ''' this method on the label's thread, where InvokeRequired is false and the text is set.
    ''' </summary>
    Public Sub SetLabelText(ByVal Label As Label, ByVal Text As String)
        If Label.InvokeRequired Then
            Label.Invoke(New SetLabelTextInvoker(AddressOf SetLabelText), New Object() {Label, Text})
        Else
            Label.Text = Text
        End If
    End Sub

    Private Sub LoadProgram()
        Dim Result As String = String.Empty
        Try
            Dim URI As New System.Uri("http://www.retromusic.cz/ajax.php?cont=vysilani-playlist")
            Dim Req As WebRequest = WebRequest.Create(URI)

            Using Resp As WebResponse = Req.GetResponse()
                ' A zero or unknown length (-1) leaves Result empty, so Split yields one element,
                ' index 1 throws, and all four labels are cleared.
                If (Resp.ContentLength > 0) Then
                    Dim readStream As New StreamReader(Resp.GetResponseStream())
                    Result = readStream.ReadToEnd()
                    readStream.Close()
                End If
            End Using
        Catch ex As WebException
            Try
                BackgroundWorker1.CancelAsync()
            Catch
            End Try
            ' In Form1_Show this keeps the dot visible. On the worker it reaches
            ' RunWorkerCompleted as e.Error.
            Throw New Exception("CONNECTION ERROR")
        End Try

        ' Each block below rewrites Result, so the raw text is kept here and restored before each
        ' block.
        Dim Result_Static As String = Result

        Dim TEXT_0 As String
        Dim TEXT_1 As String
        Dim TEXT_2 As String
        Dim TEXT_3 As String

        Try
            ' Fields are split at `", "` and each value is taken after `": "`. For example,
            ' "a": "X", "b": "Y" gives field 1 "b": "Y", whose value starts at Y. A missing field
            ' leaves its label empty.
            Result = Result.Replace(""", """, "|")
            TEXT_0 = Result.Split("|")(0)
            TEXT_0 = TEXT_0.Replace(""": """, "|")
            ' Only the part between the first and second `": "` is kept, so a value that itself
            ' contains that sequence is cut short.
            TEXT_0 = TEXT_0.Split("|")(1)
        Catch ex As Exception
            TEXT_0 = String.Empty
        End Try

        SetLabelText(Label0, TEXT_0)

        Result = Result_Static
        Try
            Result = Result.Replace(""", """, "|")
            TEXT_1 = Result.Split("|")(1)
            TEXT_1 = TEXT_1.Replace(""": """, "|")
            TEXT_1 = TEXT_1.Split("|")(1)
        Catch ex As Exception
            TEXT_1 = String.Empty
        End Try
        SetLabelText(Label1, TEXT_1)

        Result = Result_Static
        Try
            Result = Result.Replace(""", """, "|")
            TEXT_2 = Result.Split("|")(2)
            TEXT_2 = TEXT_2.Replace(""": """, "|")
            TEXT_2 = TEXT_2.Split("|")(1)
        Catch ex As Exception
            TEXT_2 = String.Empty
        End Try

        SetLabelText(Label2, TEXT_2)

        Result = Result_Static
        Try
            Result = Result.Replace(""", """, "|")
            ' Fields after index 3 are ignored.
            TEXT_3 = Result.Split("|")(3)
            TEXT_3 = TEXT_3.Replace(""": """, "|")
            TEXT_3 = TEXT_3.Split("|")(1)
        Catch ex As Exception
            TEXT_3 = String.Empty
        End Try

        SetLabelText(Label3, TEXT_3)

    End Sub

    Private Sub BackgroundWorker1_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted
        ' A cancelled or failed run leaves the dot showing.
        If e.Cancelled OrElse e.Error IsNot Nothing Then
        Else
            OvalShape1.Visible = False
        End If
    End Sub

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        ' A busy worker makes the tick do nothing, so runs never overlap.
        If BackgroundWorker1.IsBusy Then
        Else
            OvalShape1.Visible = True
            Application.DoEvents()
            Try
                BackgroundWorker1.RunWorkerAsync()
            Catch ex As Exception
                ' A failed start leaves the dot showing.
                OvalShape1.Visible = True
            End Try
        End If
    End Sub
End Class
