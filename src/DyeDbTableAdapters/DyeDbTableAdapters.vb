Imports System.Data.SqlClient

Namespace DyeDbTableAdapters

    ''' <summary>
    ''' What the table adapters below share: one select with an optional @id parameter, and the
    ''' insert, update and delete commands of the table they save to, keyed on one column.
    ''' </summary>
    <System.ComponentModel.DesignerCategory("code"), System.ComponentModel.ToolboxItem(True)>
    Public MustInherit Class DyeTableAdapter
        Inherits System.ComponentModel.Component

        ''' <summary>
        ''' One adapter serves both FillWith and Update, so reading and saving go through the same
        ''' commands.
        ''' </summary>
        Private ReadOnly _adapter As New SqlDataAdapter
        Private ReadOnly _select As New SqlCommand
        ''' <summary>
        ''' The connection is built from My.Settings.cnnstring when the adapter is created. The
        ''' Connection property can swap it, and doing so moves every command to the new one.
        ''' </summary>
        Private _connection As New SqlConnection(My.Settings.cnnstring)
        ''' <summary>
        ''' This stays Nothing until a caller sets Transaction. Update reads it to decide whether
        ''' saved rows are accepted.
        ''' </summary>
        Private _transaction As SqlTransaction
        ''' <summary>
        ''' This maps a column's .NET type to its SQL type. It covers the five types that DyeDb's
        ''' AddTable creates, and any other type has no entry.
        ''' </summary>
        Private Shared ReadOnly SqlTypes As New Dictionary(Of Type, SqlDbType) From {{GetType(Integer), SqlDbType.Int}, {GetType(String), SqlDbType.NVarChar},
            {GetType(Decimal), SqlDbType.Decimal}, {GetType(Boolean), SqlDbType.Bit}, {GetType(Date), SqlDbType.DateTime}}
        ''' <summary>
        ''' When True, each fill replaces the table's rows. When False, the filled rows are added to
        ''' those already there.
        ''' </summary>
        Public Property ClearBeforeFill As Boolean = True

        ''' <summary>
        ''' With saveTable "", the adapter only reads.
        ''' </summary>
        Protected Sub New(ByVal selectSql As String, ByVal saveTable As String, ByVal key As String, ByVal columns As String)
            _select.CommandText = selectSql
            _select.Connection = _connection
            ' Only an @id in the select text gets a parameter, so Parameters(0) in FillWith is
            ' always @id.
            If selectSql.Contains("@id") Then _select.Parameters.Add("@id", SqlDbType.Int)
            _adapter.SelectCommand = _select
            ' A read-only adapter stops here and leaves the insert, update and delete commands
            ' Nothing. Commands() then yields only the select.
            If saveTable = "" Then Exit Sub
            Dim cols() As String = columns.Split(","c)
            ' For example, saveTable "T" with columns "A,B" gives "INSERT INTO T (A,B) VALUES
            ' (@A,@B)". UpdatedRowSource None reads nothing back into the inserted row.
            _adapter.InsertCommand = New SqlCommand(String.Format("INSERT INTO {0} ({1}) VALUES (@{2})", saveTable, columns, String.Join(",@", cols)), _connection) With {.UpdatedRowSource = UpdateRowSource.None}
            ' This gives, for example, "UPDATE T SET A = @A, B = @B". With no key, no WHERE clause
            ' is added, so each update writes every row of the table.
            _adapter.UpdateCommand = New SqlCommand(String.Format("UPDATE {0} SET {1}", saveTable, String.Join(", ", cols.Select(Function(c) c & " = @" & c))), _connection)
            If key <> "" Then
                ' The match uses the row's original key, so a row still finds its stored record
                ' even if its key was changed in memory.
                _adapter.UpdateCommand.CommandText &= String.Format(" WHERE {0} = @Original_{0}", key)
                _adapter.DeleteCommand = New SqlCommand(String.Format("DELETE FROM {0} WHERE {1} = @Original_{1}", saveTable, key), _connection)
                ' The Original_ key parameters read the key's Original version and stay Int,
                ' because Update only retypes Current-version parameters.
                _adapter.UpdateCommand.Parameters.Add("@Original_" & key, SqlDbType.Int, 4, key).SourceVersion = DataRowVersion.Original
                _adapter.DeleteCommand.Parameters.Add("@Original_" & key, SqlDbType.Int, 4, key).SourceVersion = DataRowVersion.Original
            End If
            For Each c As String In cols
                ' Every saved column first gets an NVarChar parameter. Update then retypes each
                ' one from the table's column type before saving.
                _adapter.InsertCommand.Parameters.Add("@" & c, SqlDbType.NVarChar, 0, c)
                _adapter.UpdateCommand.Parameters.Add("@" & c, SqlDbType.NVarChar, 0, c)
            Next
        End Sub

        Friend Property Connection As SqlConnection
            Get
                Return _connection
            End Get
            Set(ByVal value As SqlConnection)
                ' Only the commands that exist are moved. A read-only adapter has just its select.
                _connection = value
                For Each cmd As SqlCommand In Commands()
                    cmd.Connection = value
                Next
            End Set
        End Property

        Friend Property Transaction As SqlTransaction
            Get
                Return _transaction
            End Get
            Set(ByVal value As SqlTransaction)
                ' Every command gets the transaction, so fill and save both run inside it while it
                ' is open.
                _transaction = value
                For Each cmd As SqlCommand In Commands()
                    cmd.Transaction = value
                Next
            End Set
        End Property

        Private Function Commands() As SqlCommand()
            ' Commands that are Nothing are filtered out, so callers can loop over the result
            ' without null checks.
            Return {_select, _adapter.InsertCommand, _adapter.UpdateCommand, _adapter.DeleteCommand}.Where(Function(c) c IsNot Nothing).ToArray()
        End Function

        Protected Function FillWith(ByVal table As DataTable, Optional ByVal id As Integer = 0) As Integer
            ' A fill without an id passes 0 to @id.
            If _select.Parameters.Count > 0 Then _select.Parameters(0).Value = id
            ' With ClearBeforeFill False, rows read again are added to the table beside the old
            ' ones.
            If ClearBeforeFill Then table.Clear()
            ' The result is the count that SqlDataAdapter.Fill returns for the rows it read.
            Return _adapter.Fill(table)
        End Function

        Public Function Update(ByVal table As DataTable) As Integer
            ' Each column's type gives its parameter's SQL type.
            For Each cmd As SqlCommand In Commands()
                For Each p As SqlParameter In cmd.Parameters
                    ' The table passed must hold every saved column, since its DataType is looked
                    ' up by name. For example, Weight is Decimal in DyeDb, so @Weight becomes
                    ' SqlDbType.Decimal.
                    If p.SourceColumn <> "" AndAlso p.SourceVersion = DataRowVersion.Current Then p.SqlDbType = SqlTypes(table.Columns(p.SourceColumn).DataType)
                Next
            Next
            ' In a transaction the caller accepts the rows once it commits (an inserted row takes
            ' nothing back, so it is not accepted either), and a save tried again after a rollback
            ' writes them all.
            _adapter.AcceptChangesDuringUpdate = _transaction Is Nothing
            ' Each changed row runs the insert, update or delete that matches its RowState, and
            ' the count of rows saved is returned.
            Return _adapter.Update(table)
        End Function
    End Class

    Public Class ProcessTableAdapter
        Inherits DyeTableAdapter
        ' Every column of DyeDb.Process; a WHERE clause may follow.
        Friend Const ProcessSelect As String = "SELECT a.*, b.CusCode, b.CusName, c.MatCode, c.MatName, d.ProdColor, e.ProdName, CASE a.FormCategory WHEN 1 THEN '工艺单' ELSE '加修单' END AS FormName " &
            "FROM Process a LEFT JOIN Customer b ON a.CusID = b.CusID LEFT JOIN Material c ON a.MatID = c.Matid LEFT JOIN Recipe r ON a.RecID = r.Recid " &
            "LEFT JOIN ProdColor d ON r.ProdColorID = d.ID LEFT JOIN Product e ON a.ProdID = e.ProdID "
        Public Sub New()
            ' ProcID is only the key. It is not among the inserted or updated columns, and neither
            ' are the joined names or FormName.
            MyBase.New(ProcessSelect & "WHERE a.ProcID = @id",
                       "Process", "ProcID", "FormNo,FormCategory,ProcFormNo,ProcDate,RecID,ColorNo,CusID,MatID,ProdID,Weight,Pieces,Shift,MachineNo,DyeLotNo,Remarks,Temp0,Temp1,Temp2,Time0,Time1,Time2,isNotProportion,CreateUser,ModifyUser")
        End Sub
        Public Function FillByProcID(ByVal table As DataTable, ByVal procid As Integer) As Integer
            ' FillWith sets @id to procid, so at most the one sheet with that ProcID is read.
            Return FillWith(table, procid)
        End Function
    End Class

    ''' <summary>The lines of a sheet in ProcessDetail, of the steps the select names.</summary>
    Public MustInherit Class ProcStepTableAdapter
        Inherits DyeTableAdapter
        Protected Sub New(ByVal stepSql As String)
            ' stepSql supplies whatever follows "SELECT *", so ProcStep12 can add its StepName
            ' column before FROM. Lines come ordered by step, then row number.
            MyBase.New("SELECT * " & stepSql & " ORDER BY Step, RowNo", "ProcessDetail", "ProcDetailID",
                       "ProcID,Step,RowNo,PrtNo,DyeID,DyeCode,DyeModel,DyeName,DyeUnits,DyeCategory,BasicQyt,Proportion,ActualQyt")
        End Sub
        Public Function FillByProcID(ByVal table As DataTable, ByVal procid As Integer) As Integer
            Return FillWith(table, procid)
        End Function
    End Class

    Public Class ProcStep0TableAdapter
        Inherits ProcStepTableAdapter
        Public Sub New()
            ' This adapter reads only the step 0 lines of the sheet.
            MyBase.New("FROM ProcessDetail WHERE ProcID = @id AND Step = 0")
        End Sub
    End Class

    Public Class ProcStep12TableAdapter
        Inherits ProcStepTableAdapter
        Public Sub New()
            ' Step 1 gets the first label and step 2 the second. StepName is not in the save list,
            ' so it is never written back.
            MyBase.New(", CASE Step WHEN 1 THEN '第一步' ELSE '第二步' END AS StepName FROM ProcessDetail WHERE ProcID = @id AND Step IN (1, 2)")
        End Sub
    End Class

    Public Class ProcStep3TableAdapter
        Inherits ProcStepTableAdapter
        Public Sub New()
            MyBase.New("FROM ProcessDetail WHERE ProcID = @id AND Step = 3")
        End Sub
    End Class

    ''' <summary>A recipe's lines in RecipeDetail with their dyestuffs, of the steps given.</summary>
    Public MustInherit Class RecipeDetailTableAdapter
        Inherits DyeTableAdapter
        Protected Sub New(ByVal steps As String, ByVal saveTable As String)
            ' The inner join to Dyestuff skips any line whose DyeID has no Dyestuff row. The steps
            ' text is put directly into the IN list, for example "1, 2".
            MyBase.New("SELECT a.*, CASE a.Step WHEN 1 THEN '第一步' ELSE '第二步' END AS StepName, b.DyeCode, b.DyeModel, b.DyeName, b.DyeUnits, b.DyeCategory " &
                       "FROM RecipeDetail a INNER JOIN Dyestuff b ON a.DyeID = b.DyeID WHERE a.RecID = @id AND a.Step IN (" & steps & ") ORDER BY a.Step, a.RowNo",
                       saveTable, "RecDetailID", "RecID,Step,RowNo,DyeID,BasicQyt,Proportion,ActualQyt")
        End Sub
        Public Function Fill(ByVal table As DataTable, ByVal recid As Integer) As Integer
            ' FillWith sets @id to recid, so only that recipe's lines are read.
            Return FillWith(table, recid)
        End Function
    End Class

    Public Class RecDetailTableAdapter
        Inherits RecipeDetailTableAdapter
        Public Sub New()
            ' RecDetail reads steps 1 and 2 together. With saveTable "", it never saves.
            MyBase.New("1, 2", "")
        End Sub
    End Class

    Public Class RecStep1TableAdapter
        Inherits RecipeDetailTableAdapter
        Public Sub New()
            ' Each single-step table saves its own changes back to RecipeDetail, keyed on
            ' RecDetailID.
            MyBase.New("1", "RecipeDetail")
        End Sub
    End Class

    Public Class RecStep2TableAdapter
        Inherits RecipeDetailTableAdapter
        Public Sub New()
            MyBase.New("2", "RecipeDetail")
        End Sub
    End Class

    Public Class RecListTableAdapter
        Inherits DyeTableAdapter
        Public Sub New()
            ' The inner joins leave out any recipe whose customer or material row is missing. The
            ' empty save table makes this list read-only.
            MyBase.New("SELECT a.Recid, a.ColorNo, b.CusCode, b.CusName, c.MatCode, c.MatName, d.ProdColor, a.RecRemarks, a.Temp0, a.Temp1, a.Temp2, a.Time0, a.Time1, a.Time2 " &
                       "FROM Recipe a INNER JOIN Customer b ON a.CusID = b.CusID INNER JOIN Material c ON a.MatID = c.Matid LEFT JOIN ProdColor d ON a.ProdColorID = d.ID ORDER BY a.ColorNo", "", "", "")
        End Sub
        Public Function Fill(ByVal table As DataTable) As Integer
            Return FillWith(table)
        End Function
    End Class

    ''' <summary>The one SysConfig row: the update has no key.</summary>
    Public Class SysConfigTableAdapter
        Inherits DyeTableAdapter
        Public Sub New()
            ' There is no key, so the update has no WHERE clause and writes the same values to
            ' every SysConfig row.
            MyBase.New("SELECT * FROM SysConfig", "SysConfig", "", "o1,AutoPrint,MustProdColor,MustProdName,CreateFromProcFrm,CreateBlankCorrFrm,ReportName,PageName,PageWidth,PageHeight,Landscape")
        End Sub
        Public Function Fill(ByVal table As DataTable) As Integer
            ' No @id parameter exists here, so the id that FillWith receives is unused.
            Return FillWith(table)
        End Function
    End Class
End Namespace
