''' <summary>
''' The Windows Forms date picker, with a Format that takes the program's own DateTimePickerFormat.
''' </summary>
Public Class DateTimePicker
    Inherits System.Windows.Forms.DateTimePicker

    Public Shadows Property Format() As DateTimePickerFormat
        Get
            If MyBase.Format = Windows.Forms.DateTimePickerFormat.Short Then
                Return DateTimePickerFormat.Short
            End If
            Return DateTimePickerFormat.Long
        End Get
        Set(ByVal Value As DateTimePickerFormat)
            If Value = DateTimePickerFormat.Short Then
                MyBase.Format = Windows.Forms.DateTimePickerFormat.Short
            Else
                MyBase.Format = Windows.Forms.DateTimePickerFormat.Long
            End If
        End Set
    End Property

End Class
