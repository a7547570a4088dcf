''' <summary>The materials to pick from.</summary>
Public Class Material
    ''' <summary>
    ''' The typed text matches anywhere in the material code followed by the name, with a null name
    ''' counted as empty.
    ''' </summary>
    Protected Overrides ReadOnly Property SelectSql As String = "select MatID, MatCode, MatName from Material where MatCode + isnull(MatName, '') like @cxstr order by MatCode"
    Protected Overrides ReadOnly Property PickSource As BindingSource
        Get
            Return MaterialBindingSource
        End Get
    End Property
End Class
