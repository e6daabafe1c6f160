''' <summary>
''' A setup the calculation cannot use, such as daylight saving that ends before it starts.
''' </summary>
Public Class SalatCalculatorException
    Inherits Exception

    Public Sub New(ByVal message As String)
        MyBase.New(message)
    End Sub

End Class
