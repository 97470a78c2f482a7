''' <summary>
''' Tests frmmain's start-up by showing it while a 100 ms Windows Forms timer, started first, closes
''' every other open form and records its caption in titles. xUnit builds a fresh instance for each
''' test, so splash and titles start empty every time. One test expects no captions, a disposed
''' splash and no open frmsingleuser. The other deletes a CodeInfo row from the exam.db beside the
''' test binary and expects exactly one "Registration dll error" caption, then writes the saved
''' bytes back even if the assertion fails.
''' </summary>
Public Class frmmainTests
    Private ReadOnly splash As New SimulationExam.frmmain
    Private ReadOnly titles As New List(Of String)

    ' Shows the splash; the timer notes and closes each message box.
    Private Sub ShowSplash()
        Using timer As New Timer With {.Interval = 100}
            AddHandler timer.Tick, AddressOf CloseMessageBoxes
            timer.Start()
            splash.Show()
        End Using
    End Sub

    Private Sub CloseMessageBoxes(sender As Object, e As EventArgs)
        For Each box In Application.OpenForms.Cast(Of Form).Where(Function(f) f IsNot splash).ToList()
            titles.Add(box.Text) : box.Close()
        Next
    End Sub

    <Fact>
    Public Sub RefusedRegistrationQuitsWithoutLoginOrMessage()
        ShowSplash()
        Assert.Empty(titles)
        Assert.True(splash.IsDisposed)
        Assert.Empty(Application.OpenForms.OfType(Of SimulationExam.frmsingleuser))
    End Sub

    <Fact>
    Public Sub MissingProductRowShowsRegistrationDllError()
        Dim database = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "exam.db"), shipped = IO.File.ReadAllBytes(database)
        Try
            Using db As New Mono.Data.Sqlite.SqliteConnection("Data Source=" & database)
                db.Open()
                Call New Mono.Data.Sqlite.SqliteCommand("delete from CodeInfo where Product_Name='CCNPENCOR'", db).ExecuteNonQuery()
            End Using
            ShowSplash()
            Assert.Equal({"Registration dll error"}, titles)
        Finally
            IO.File.WriteAllBytes(database, shipped)
        End Try
    End Sub
End Class
