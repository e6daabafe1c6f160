''' <summary>
''' The user's own list of places, kept in MyList.csv beside the program: one row a place, with
''' its Name, Latitude ("34-3-N"), Longitude ("118-12-W") and UTC ("-08:00"), each in quotes.
''' </summary>
Public Class PersonalList

    Private Const LIST_FILE As String = "MyList.csv"
    Private Shared ReadOnly COLUMNS() As String = {"Name", "Latitude", "Longitude", "UTC"}

    Private Shared ReadOnly Property FileName() As String
        Get
            Return IO.Path.Combine(Common.CodeBase, LIST_FILE)
        End Get
    End Property

    ''' <summary>
    ''' Writes the rows of the view to the CSV file; False when the file could not be written.
    ''' </summary>
    Public Shared Function Save(ByVal iMyListView As DataView) As Boolean
        Try
            Using zsFile As New IO.StreamWriter(FileName)
                For Each zsRow As DataRowView In iMyListView
                    Dim zsFields(COLUMNS.GetUpperBound(0)) As String
                    For iCounter As Integer = 0 To COLUMNS.GetUpperBound(0)
                        zsFields(iCounter) = """" & Replace(CStr(zsRow(COLUMNS(iCounter))), """", """""") & """"
                    Next
                    zsFile.WriteLine(Join(zsFields, ","))
                Next
            End Using
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Reads the CSV file into a view sorted on Name; an empty list while there is no file.
    ''' </summary>
    Public Shared Function Load() As DataView
        Dim zsTable As New DataTable("MyList")
        For Each zsColumn As String In COLUMNS
            zsTable.Columns.Add(zsColumn)
        Next
        If IO.File.Exists(FileName) Then
            Using zsParser As New FileIO.TextFieldParser(FileName)
                zsParser.SetDelimiters(",")
                zsParser.HasFieldsEnclosedInQuotes = True
                zsParser.TrimWhiteSpace = False
                Do While Not zsParser.EndOfData
                    zsTable.Rows.Add(zsParser.ReadFields())
                Loop
            End Using
        End If
        Return New DataView(zsTable, "", "Name", DataViewRowState.CurrentRows)
    End Function

End Class
