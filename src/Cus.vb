''' <summary>The customers to pick from.</summary>
Public Class Cus
    ''' <summary>
    ''' The typed text matches anywhere in the customer code followed by the name, with a null name
    ''' counted as empty.
    ''' </summary>
    Protected Overrides ReadOnly Property SelectSql As String = "select CusID, CusCode, CusName from Customer where CusCode + isnull(CusName, '') like @cxstr order by CusCode"
    Protected Overrides ReadOnly Property PickSource As BindingSource
        Get
            Return CustomerBindingSource
        End Get
    End Property
End Class
