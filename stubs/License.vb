''' <summary>
''' STAND-IN for the licence component, which cannot be had here. It accepts no key at all:
''' Validate always returns False, so every start asks for a key and Cancel runs the trial.
''' The key and the installation date are kept in license.dat beside the program, so the trial
''' month counts from the first start.
''' </summary>
Public Class License

    Private Const LICENSE_FILE As String = "license.dat"
    Private Const DATE_FORMAT As String = "yyyy-MM-dd"

    Public Function Validate(ByVal key As String) As Boolean
        Return False
    End Function

    Public Property licenseKey() As String
        Get
            Return ReadLines()(0)
        End Get
        Set(ByVal Value As String)
            WriteLines(Value, ReadLines()(1))
        End Set
    End Property

    ''' <summary>
    ''' Common.INSTALLATION_DATE while no date is stored.
    ''' </summary>
    Public Property InstallationDate() As Date
        Get
            Dim zsDate As String = ReadLines()(1)
            If zsDate = "" Then
                Return Common.INSTALLATION_DATE
            End If
            Return Date.ParseExact(zsDate, DATE_FORMAT, Globalization.CultureInfo.InvariantCulture)
        End Get
        Set(ByVal Value As Date)
            WriteLines(ReadLines()(0), Value.ToString(DATE_FORMAT, Globalization.CultureInfo.InvariantCulture))
        End Set
    End Property

    Private ReadOnly Property FileName() As String
        Get
            Return IO.Path.Combine(Common.CodeBase, LICENSE_FILE)
        End Get
    End Property

    ''' <summary>
    ''' The stored key and date, "" for each one not yet stored.
    ''' </summary>
    Private Function ReadLines() As String()
        Dim zsLines() As String = {"", ""}
        If IO.File.Exists(FileName) Then
            Dim zsStored() As String = IO.File.ReadAllLines(FileName)
            Array.Copy(zsStored, zsLines, Math.Min(zsStored.Length, zsLines.Length))
        End If
        Return zsLines
    End Function

    Private Sub WriteLines(ByVal iKey As String, ByVal iDate As String)
        IO.File.WriteAllLines(FileName, New String() {iKey, iDate})
    End Sub

End Class
