''' <summary>The auxiliaries (Dyestuff rows of category 1) to pick from.</summary>
Public Class Auxiliary
    ''' <summary>
    ''' Only DyeCategory 1 rows are listed, and the typed text matches anywhere in code, name and
    ''' model, with a null model counted as empty.
    ''' </summary>
    Protected Overrides ReadOnly Property SelectSql As String = "select DyeID, DyeCode, DyeModel, DyeName, DyeUnits, DyeCategory from Dyestuff where DyeCategory = 1 and DyeCode + DyeName + isnull(DyeModel, '') like @cxstr order by DyeCode"
    Protected Overrides ReadOnly Property PickSource As BindingSource
        Get
            Return DyestuffBindingSource
        End Get
    End Property
End Class
