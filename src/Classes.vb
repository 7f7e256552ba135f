Public Class StringValue
    Public StringProperty As String
    Public Value As String
    Public MaxChar As Integer
    Public FontVariant As String
    ''' <summary>
    ''' MaxChar defaults to -1 and FontVariant to an empty string when omitted.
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
        ' This keeps the caller's list itself, not a copy, and replaces the empty list created by
        ' the field initializer.
        StringList = refStringList
    End Sub
End Class
