''' <summary>
''' The program's dataset: the tables that the forms bind, fill and save.
''' </summary>
<System.ComponentModel.DesignerCategory("code"), System.ComponentModel.ToolboxItem(True)>
Partial Public Class DyeDb
    Inherits DataSet

    ''' <summary>
    ''' These columns are shared by ProcStep0, ProcStep12 and ProcStep3, and ProcStep12 appends
    ''' StepName to them.
    ''' </summary>
    Private Const DetailColumns As String = "ProcDetailID:i,ProcID:i,Step:i,RowNo:i,PrtNo:d,DyeID:i,DyeCode:s,DyeModel:s,DyeName:s,DyeUnits:s,DyeCategory:i,BasicQyt:d,Proportion:d,ActualQyt:d"
    ''' <summary>
    ''' These columns are shared by RecDetail, RecStep1 and RecStep2. Unlike the process lines they
    ''' have no PrtNo column.
    ''' </summary>
    Private Const RecStepColumns As String = "RecDetailID:i,RecID:i,Step:i,RowNo:i,DyeID:i,DyeCode:s,DyeModel:s,DyeName:s,DyeUnits:s,DyeCategory:i,BasicQyt:d,Proportion:d,ActualQyt:d"
    ''' <summary>
    ''' Process, Recipe and RecList all include this text, so the three keep the same six
    ''' temperature and time columns, all strings.
    ''' </summary>
    Private Const TempTimeColumns As String = "Temp0:s,Temp1:s,Temp2:s,Time0:s,Time1:s,Time2:s"

    Public Sub New()
        DataSetName = "DyeDb"
        ' The last seven columns are the joined codes and names plus FormName, which
        ' ProcessTableAdapter's select adds to the Process row's own columns.
        AddTable(New DataTable("Process"), "ProcID:i,FormNo:s,FormCategory:i,ProcFormNo:s,ProcDate:t,RecID:i,ColorNo:s,CusID:i,MatID:i,ProdID:i,Weight:d,Pieces:i,Shift:s,MachineNo:s,DyeLotNo:s,Remarks:s," & TempTimeColumns & ",isNotProportion:b,CreateUser:s,ModifyUser:s,CusCode:s,CusName:s,MatCode:s,MatName:s,ProdColor:s,ProdName:s,FormName:s")
        AddTable(New DataTable("ProcStep0"), DetailColumns)
        ' StepName is filled by the adapter's CASE expression and never saved, so it is read-only
        ' and a grid edit cannot change it.
        AddTable(New DataTable("ProcStep12"), DetailColumns & ",StepName:s").Columns("StepName").ReadOnly = True
        AddTable(New DataTable("ProcStep3"), DetailColumns)
        ' Recipe is added as the nested RecipeDataTable, so the Recipe property can return it
        ' typed.
        AddTable(New RecipeDataTable(), "Recid:i,ColorNo:s,CusCode:s,CusName:s,MatCode:s,MatName:s,ProdColorID:i,ProdColor:s,RecRemarks:s,CusID:i,MatID:i,ProdID:i," & TempTimeColumns & ",CreateUser:s,ModifyUser:s,ModifyDate:t")
        AddTable(New DataTable("RecDetail"), RecStepColumns & ",StepName:s")
        AddTable(New DataTable("RecList"), "Recid:i,ColorNo:s,CusCode:s,CusName:s,MatCode:s,MatName:s,ProdColor:s,RecRemarks:s," & TempTimeColumns)
        AddTable(New DataTable("RecStep1"), RecStepColumns)
        AddTable(New DataTable("RecStep2"), RecStepColumns)
        ' These columns match the save list of SysConfigTableAdapter.
        AddTable(New DataTable("SysConfig"), "o1:b,AutoPrint:b,MustProdColor:b,MustProdName:b,CreateFromProcFrm:b,CreateBlankCorrFrm:b,ReportName:s,PageName:s,PageWidth:d,PageHeight:d,Landscape:b")
        ' A new Process row starts with isNotProportion False instead of DBNull.
        Process.Columns("isNotProportion").DefaultValue = False
    End Sub

    ''' <summary>
    ''' Adds the table with its columns, given as "name:type" pairs (i Integer, s String, d Decimal,
    ''' b Boolean, t Date).
    ''' </summary>
    Private Function AddTable(ByVal table As DataTable, ByVal columns As String) As DataTable
        For Each c As String In columns.Split(","c)
            Dim p() As String = c.Split(":"c)
            ' The type letter's position in "isdbt" picks from the array in the same order. For
            ' example, "Weight:d" gives index 2, which is Decimal. A letter outside the string
            ' gives -1 and the array access throws, and a pair without a colon fails at p(1).
            table.Columns.Add(p(0), {GetType(Integer), GetType(String), GetType(Decimal), GetType(Boolean), GetType(Date)}("isdbt".IndexOf(p(1))))
        Next
        ' The table is added to the dataset here, so the properties below can find it by name.
        Tables.Add(table)
        ' The table is returned so a caller can adjust a column, as the constructor does with
        ' ProcStep12's StepName.
        Return table
    End Function

    Public ReadOnly Property Process As DataTable
        Get
            Return Tables("Process")
        End Get
    End Property
    Public ReadOnly Property ProcStep0 As DataTable
        Get
            Return Tables("ProcStep0")
        End Get
    End Property
    Public ReadOnly Property ProcStep12 As DataTable
        Get
            Return Tables("ProcStep12")
        End Get
    End Property
    Public ReadOnly Property ProcStep3 As DataTable
        Get
            Return Tables("ProcStep3")
        End Get
    End Property
    Public ReadOnly Property Recipe As RecipeDataTable
        Get
            ' The cast to RecipeDataTable holds because the constructor added a table of that type
            ' under this name.
            Return Tables("Recipe")
        End Get
    End Property
    Public ReadOnly Property RecDetail As DataTable
        Get
            Return Tables("RecDetail")
        End Get
    End Property
    Public ReadOnly Property RecList As DataTable
        Get
            Return Tables("RecList")
        End Get
    End Property
    Public ReadOnly Property RecStep1 As DataTable
        Get
            Return Tables("RecStep1")
        End Get
    End Property
    Public ReadOnly Property RecStep2 As DataTable
        Get
            Return Tables("RecStep2")
        End Get
    End Property
    Public ReadOnly Property SysConfig As DataTable
        Get
            Return Tables("SysConfig")
        End Get
    End Property

    ''' <summary>
    ''' This class only gives Recipe its own type and fixes the table name "Recipe".
    ''' </summary>
    Public Class RecipeDataTable
        Inherits DataTable
        Public Sub New()
            MyBase.New("Recipe")
        End Sub
    End Class
End Class
