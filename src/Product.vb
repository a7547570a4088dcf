''' <summary>The products to pick from.</summary>
Public Class Product
    ''' <summary>
    ''' Products whose name contains the typed text are listed by name in ProductBindingSource, and
    ''' its current row is the product picked.
    ''' </summary>
    Protected Overrides ReadOnly Property SelectSql As String = "select ProdID, ProdName from Product where ProdName like @cxstr order by ProdName"
    Protected Overrides ReadOnly Property PickSource As BindingSource
        Get
            Return ProductBindingSource
        End Get
    End Property
End Class
