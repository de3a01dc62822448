Imports System.Xml

''' <summary>frmMain's INI settings, kept through clsIni, and its XML text.</summary>
Module ModuleIni

    ''' <summary>A missing file, section or key gives "".</summary>
    Public Function INIRead(ByVal INIPath As String, ByVal SectionName As String, ByVal KeyName As String) As String
        Return New clsIni(INIPath).GetString(SectionName, KeyName, "")
    End Function

    Public Sub INIWrite(ByVal INIPath As String, ByVal SectionName As String, ByVal KeyName As String, ByVal TheValue As String)
        Call New clsIni(INIPath).WriteString(SectionName, KeyName, TheValue)
    End Sub

    ''' <summary>The root element of the given XML text.</summary>
    Public Function xmlElementFromStringXml(ByVal xml As String) As XmlElement
        Dim document As New XmlDocument()
        document.LoadXml(xml)
        Return document.DocumentElement
    End Function

End Module
