''' <summary>All dyestuffs, dyes and auxiliaries, to pick from; the grid is the auxiliaries' one.</summary>
Public Class DyeStuff2
    Protected Overrides ReadOnly Property SelectSql As String = "select DyeID, DyeCode, DyeModel, DyeName, DyeUnits, DyeCategory from Dyestuff where DyeCode + DyeName + isnull(DyeModel, '') like @cxstr order by DyeCategory, DyeCode"
End Class
