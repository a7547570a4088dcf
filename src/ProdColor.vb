''' <summary>The colours to pick from.</summary>
Public Class ProdColor
    ''' <summary>
    ''' Colours whose name contains the typed text are listed by name in ProdColorBindingSource, and
    ''' its current row is the colour picked.
    ''' </summary>
    Protected Overrides ReadOnly Property SelectSql As String = "select ID, ProdColor from ProdColor where ProdColor like @cxstr order by ProdColor"
    Protected Overrides ReadOnly Property PickSource As BindingSource
        Get
            Return ProdColorBindingSource
        End Get
    End Property
End Class
