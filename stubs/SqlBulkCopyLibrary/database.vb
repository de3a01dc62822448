Namespace Global.SqlBulkCopyLibrary

    ''' <summary>
    ''' Stand-in for the outside library SqlBulkCopyLibrary, which no registry serves: frmMain only
    ''' creates its database, so only the constructor is here. Compiled into 001.
    ''' </summary>
    Public Class database
    End Class

End Namespace
