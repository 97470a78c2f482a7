' Stand-in for the registration DLL, a licence check not to be had here: it refuses every install.
Namespace clsRegMain
    Public Class clsReg
        Public Function IsMainValid(productcode As String, app_path As String, driverletter As String) As Boolean
            Return False
        End Function
    End Class
End Namespace
