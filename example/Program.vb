' The library's example: registers the add-in as the add-in would, with the words of its command line as the message.
Module Program

    Sub Main(ByVal args As String())
        Dim Rgstr As CysaNex.CollabAddin.IJCSRgstr = New CysaNex.CollabAddin.RENRAVELRgstr()
        Console.WriteLine("Result: " & Rgstr.Register(String.Join(" ", args)))
    End Sub

End Module
