''' <summary>
''' Holds the shared connection con, which stays Nothing until procto_accdatabase opens exam.db in
''' the application's folder, so that call must come before any use of con.
''' </summary>
Module modcon
    Public con As OleDb.OleDbConnection

    Public Sub procto_accdatabase()
        con = New OleDb.OleDbConnection("Data Source=" & App_path() & "/exam.db")
        con.Open()
    End Sub

    Public Function App_path() As String
        Return My.Application.Info.DirectoryPath
    End Function
End Module
