' Declares two public WithEvents label fields on the form, so Handles clauses can bind their
' events.
Namespace Main
Partial Friend Class Form1
    Inherits System.Windows.Forms.Form
#Region " Windows Form Designer generated code "

    Public WithEvents Label48 As System.Windows.Forms.Label
    Public WithEvents Label17 As System.Windows.Forms.Label

#End Region
End Class
End Namespace
