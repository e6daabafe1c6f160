Imports System.Reflection
Imports SalatAlmanac

''' <summary>
''' Reaches the forms' private members and builds the forms as the main screen hands them on.
''' </summary>
Friend Module Helpers

    Private Const ANY_INSTANCE As BindingFlags = BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public

    ''' <summary>
    ''' A private field, or a WithEvents control, of a form.
    ''' </summary>
    Function Member(ByVal iObject As Object, ByVal iName As String) As Object
        Dim zProperty As PropertyInfo = iObject.GetType().GetProperty(iName, ANY_INSTANCE)
        If zProperty IsNot Nothing Then
            Return zProperty.GetValue(iObject, Nothing)
        End If
        Return iObject.GetType().GetField(iName, ANY_INSTANCE).GetValue(iObject)
    End Function

    Function Invoke(ByVal iObject As Object, ByVal iName As String, ByVal ParamArray iArguments() As Object) As Object
        Return iObject.GetType().GetMethod(iName, ANY_INSTANCE).Invoke(iObject, iArguments)
    End Function

    Sub Click(ByVal iControl As Control)
        GetType(Control).GetMethod("OnClick", ANY_INSTANCE).Invoke(iControl, New Object() {EventArgs.Empty})
    End Sub

    ''' <summary>
    ''' Deletes what the program writes beside itself, so each test starts as a first start.
    ''' </summary>
    Sub DeleteSavedFiles()
        For Each zFile As String In New String() {"setup.dat", "MyList.csv", "license.dat"}
            IO.File.Delete(IO.Path.Combine(Common.CodeBase, zFile))
        Next
    End Sub

    ''' <summary>
    ''' The main screen, shown, with its images and data loaded.
    ''' </summary>
    Function ShowMainForm() As frmSalatAlmanac
        Dim zfMain As New frmSalatAlmanac
        zfMain.Show()
        Return zfMain
    End Function

    ''' <summary>
    ''' A frmSetup given the main screen's data, as its Setup button does, and shown. Dispose it
    ''' without closing: closing asks whether to save.
    ''' </summary>
    Function ShowSetupForm(ByVal ifMain As frmSalatAlmanac) As frmSetup
        Dim zfSetup As New frmSetup
        zfSetup.SetupInfo = CType(Member(ifMain, "gSetupInfo"), Setup.SetupInfo)
        zfSetup.CountryView = CType(Member(ifMain, "gCountryDataView"), DataView)
        zfSetup.CitySet = CType(Member(ifMain, "gCity"), DataSet)
        zfSetup.MyListView = CType(Member(ifMain, "gMyListView"), DataView)
        zfSetup.Show()
        Return zfSetup
    End Function

    ''' <summary>
    ''' A location as the city list and My List hold it.
    ''' </summary>
    Function NewLocation(ByVal iCity As String, ByVal iLatitude As String, ByVal iLongitude As String, ByVal iUTC As String) As Setup.Location
        Dim zLocation As Setup.Location
        zLocation.Country = ""
        zLocation.City = iCity
        zLocation.Latitude = iLatitude
        zLocation.Longitude = iLongitude
        zLocation.UTC = iUTC
        Return zLocation
    End Function

End Module
