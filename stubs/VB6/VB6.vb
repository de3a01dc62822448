Namespace Global.Microsoft.VisualBasic.Compatibility

    ''' <summary>
    ''' Stand-in for the VB6 compatibility library, which is not to be had here: only VB6.Format,
    ''' which clsAppType calls with text. As in VB6, numeric text takes the format and other text
    ''' stays as it is.
    ''' </summary>
    Public Module VB6

        Public Function Format(ByVal Expression As Object, Optional ByVal Style As String = "") As String
            If IsNumeric(Expression) Then Return Strings.Format(CDbl(Expression), Style)
            Return CStr(Expression)
        End Function

    End Module

End Namespace
