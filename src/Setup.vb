''' <summary>
''' The user's setup: the chosen location and the salat settings, kept in setup.dat beside the
''' program.
''' </summary>
Public Class Setup

    Private Const SETUP_FILE As String = "setup.dat"

    Public Enum LocationSelection
        DefaultList
        MyList
    End Enum

    ''' <summary>
    ''' Latitude and Longitude hold text such as "21-25-N" and "39-49-E"; UTC holds an offset such
    ''' as "+03:00" or "-05:00".
    ''' </summary>
    Public Structure Location
        Dim Country, City, Latitude, Longitude, UTC As String
        Dim DayLightTime As Boolean
        Dim SartDate, EndDate As Date
    End Structure

    ''' <summary>
    ''' NotifyOnSalat holds five flags, Fajr to Ishaa, such as "0|-1|0|0|-1".
    ''' </summary>
    Public Structure SetupInfo
        Dim LocationSelection As LocationSelection
        Dim Location As Location
        Dim FajrTwilightAngle, AsrShadowlength, MaghribAdjustment, IshaTwilightAngle As Short
        Dim Notify As Boolean
        Dim NotifyOnSalat As String
        Dim Athan As Boolean
    End Structure

    Private Shared ReadOnly Property FileName() As String
        Get
            Return IO.Path.Combine(Common.CodeBase, SETUP_FILE)
        End Get
    End Property

    ''' <summary>
    ''' Writes the setup to setup.dat; False when the file could not be written.
    ''' </summary>
    Public Shared Function Save(ByVal iSetupInfo As SetupInfo) As Boolean
        Try
            Using zsFile As New IO.StreamWriter(FileName)
                Dim zsSerializer As New Xml.Serialization.XmlSerializer(GetType(SetupInfo))
                zsSerializer.Serialize(zsFile, iSetupInfo)
            End Using
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Reads setup.dat back; an empty SetupInfo while no setup has been saved.
    ''' </summary>
    Public Shared Function Load() As SetupInfo
        If Not IO.File.Exists(FileName) Then
            Return New SetupInfo
        End If
        Using zsFile As New IO.StreamReader(FileName)
            Dim zsSerializer As New Xml.Serialization.XmlSerializer(GetType(SetupInfo))
            Return CType(zsSerializer.Deserialize(zsFile), SetupInfo)
        End Using
    End Function

    ''' <summary>
    ''' True when the setup holds a location.
    ''' </summary>
    Public Shared Function IsSetupInfo(ByVal iSetupInfo As SetupInfo) As Boolean
        Return iSetupInfo.Location.City <> ""
    End Function

End Class
