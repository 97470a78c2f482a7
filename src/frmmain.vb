''' <summary>
''' Gates startup on a registration check: a product code read from CodeInfo is validated, then the
''' single-user login form opens or the application exits.
''' </summary>
Public Class frmmain

    Private Sub frmmain_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Call procto_accdatabase()
        Call procto_calldll()
    End Sub
    Private Sub procto_calldll()

        Dim product_name As String
        product_name = "CCNPENCOR"
        Try
            Dim cmd As OleDb.OleDbCommand = New OleDb.OleDbCommand("select Product_Code from CodeInfo where Product_Name=?", con)
            cmd.Parameters.AddWithValue("Product_Name", product_name)
            Dim dr As OleDb.OleDbDataReader = cmd.ExecuteReader
            ' With no matching row, the Item read below throws and the Catch shows its message, so
            ' no form opens and the application does not exit.
            dr.Read()
            Dim productcode As String
            productcode = dr.Item(0)
            Dim register_class As New clsRegMain.clsReg
            ' Drive letter is the first character of the install folder, e.g. "C" from "C:\App".
            Dim driverletter As String = My.Application.Info.DirectoryPath.Substring(0, 1)
            Dim valid As Boolean = register_class.IsMainValid(productcode, modcon.App_path(), driverletter)
            If valid = True Then
                Dim loginform As New frmsingleuser
                loginform.Show()
                Me.Dispose(False)
            Else
                Application.Exit()
            End If
            dr.Close()
        Catch ex As Exception
            MsgBox(ex.Message, , "Registration dll error")
        End Try

    End Sub
End Class
