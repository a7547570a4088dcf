''' <summary>All dyestuffs, dyes and auxiliaries, to pick from.</summary>
Public Class DyeStuff2
    Protected Overrides ReadOnly Property SelectSql As String = "select DyeID, DyeCode, DyeModel, DyeName, DyeUnits, DyeCategory from Dyestuff where DyeCode + DyeName + isnull(DyeModel, '') like @cxstr order by DyeCategory, DyeCode"
    Protected Overrides ReadOnly Property PickSource As BindingSource
        Get
            Return DyestuffBindingSource
        End Get
    End Property
End Class
