''' <summary>
''' Shares two public string arrays and a helper that ends paths with a backslash.
''' </summary>
Module Module1

    Public InnerNodeArrayNames As String()

    Public InnerNodeArray As String()

    Public Function FixDir(ByRef myPath As Object) As String
        FixDir = IIf(Right(myPath, 1) = "\", myPath, myPath & "\")
    End Function

End Module
