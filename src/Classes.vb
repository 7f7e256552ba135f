''' <summary>
''' Plain data holders that other code fills and reads: a named string property with its value,
''' character limit and font variant; termini and bus stops, each carrying a list of those values;
''' routes built from a combined line-and-route code plus stop indices; and found templates with
''' name, path and description.
''' </summary>
Public Class StringValue
    Public StringProperty As String
    Public Value As String
    Public MaxChar As Integer
    Public FontVariant As String
    ''' <summary>
    ''' MaxChar defaults to -1, the same value StringEdit treats as an unlimited text box, and
    ''' FontVariant defaults to an empty string.
    ''' </summary>
    Public Sub New(refProperty As String, refValue As String, Optional refMaxChar As Integer = -1, Optional refFontVariant As String = "")
        StringProperty = refProperty
        Value = refValue
        MaxChar = refMaxChar
        FontVariant = refFontVariant
    End Sub
End Class
Public Class Terminus
    Public AllExit As Boolean
    Public IBISCode As String
    Public Name As String
    Public StringList As New List(Of StringValue)
    Public Sub New(refName As String, refIBISCode As String, refAllExit As Boolean, refStringList As List(Of StringValue))
        Name = refName
        IBISCode = refIBISCode
        AllExit = refAllExit
        ' The passed list replaces the one made by the field initializer, so the caller and this
        ' object share the same list.
        StringList = refStringList
    End Sub
End Class
Public Class Busstop
    Public BusStop As String
    Public StringList As List(Of StringValue)
    Public Sub New(refName As String, refStringList As List(Of StringValue))
        BusStop = refName
        StringList = refStringList
    End Sub
End Class
Public Class Route
    Public Line As String
    Public RouteNumber As String
    Public DestinationCode As String
    ''' <summary>
    ''' Indices into Form1.BusStops, in the order the bus calls at them.
    ''' </summary>
    Public Stations As List(Of Integer)
    ''' <summary>
    ''' The file holds line and route code as one string (SaveHOF writes Line &amp; RouteNumber); the
    ''' route code is its last 2 digits.
    ''' </summary>
    Public Sub New(refLineAndRouteCode As String, refDestinationCode As String, refStations As List(Of Integer))
        ' Example: "12305" gives codeLength 2, Line "123" and RouteNumber "05"; a one-character
        ' code "7" gives Line "" and RouteNumber "7".
        Dim codeLength As Integer = Math.Min(2, refLineAndRouteCode.Length)
        Line = refLineAndRouteCode.Substring(0, refLineAndRouteCode.Length - codeLength)
        RouteNumber = refLineAndRouteCode.Substring(refLineAndRouteCode.Length - codeLength)
        DestinationCode = refDestinationCode
        Stations = refStations
    End Sub
End Class
Public Class FoundTemplates
    Public Name As String
    Public FullPath As String
    Public Desc As String
    Public Sub New(refName As String, refFullPath As String, refDesc As String)
        Name = refName
        FullPath = refFullPath
        Desc = refDesc
    End Sub
End Class
