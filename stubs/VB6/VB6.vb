Namespace Global.Microsoft.VisualBasic.Compatibility

    ''' <summary>
    ''' Stand-in for the VB6 compatibility library, which is not to be had here: only VB6.Format,
    ''' which clsAppType calls. As in VB6, a number takes the format and other text stays as it is.
    ''' </summary>
    Public Module VB6

        Public Function Format(ByVal Expression As Object, Optional ByVal Style As String = "") As String
            If TypeOf Expression Is String AndAlso Not IsNumeric(Expression) Then Return CStr(Expression)
            Return Strings.Format(Expression, Style)
        End Function

    End Module

End Namespace
