Namespace My
    Partial Friend Class MyApplication
        Public Sub New()
            ' The process keeps running until every open form has closed, not only when the main
            ' form closes.
            Me.ShutdownStyle = ApplicationServices.ShutdownMode.AfterAllFormsClose
        End Sub

        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.SimulationExam.frmmain
        End Sub
    End Class
End Namespace
