''' <summary>
''' Declares one operation that takes a string and returns a string.
''' </summary>
Public Interface IJCSRgstr
    Function Register(ByVal RgstrMsg As String) As String
End Interface
