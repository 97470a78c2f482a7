''' <summary>
''' A form with no members of its own; the splash tests check that none is left open.
''' </summary>
Public Class frmsingleuser
    Inherits System.Windows.Forms.Form
End Class
