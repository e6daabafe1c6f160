Partial Class ClickableLabel

    ' Clean up any resources being used.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        MyBase.Dispose(disposing)
    End Sub

#Region " Component Designer generated code "

    ' NOTE: The following procedure is required by the Component Designer.
    ' Do not modify it using the code editor.
    Private Sub InitializeComponent()
        '
        ' ClickableLabel
        '
    End Sub

#End Region

End Class
