Imports Microsoft.Reporting.WinForms
Imports System.Data.SqlClient

Partial Public Class Process_Add
    Inherits System.Windows.Forms.Form

    Public Property ProcID As Integer
    Private Property OldValue As String

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' ProcID is 0 for a new sheet and holds the sheet's ID when editing. Every table below is
    ''' filled with it, so a new sheet starts from whatever rows match ID 0.
    ''' </summary>
    Private Sub Process_Add_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        addlog(Me.Text, "打开", "")
        Me.ProcessTableAdapter.Connection.ConnectionString = getcnnstr()
        Me.ProcStep12TableAdapter.Connection.ConnectionString = cnnstr
        Me.ProcStep0TableAdapter.Connection.ConnectionString = cnnstr
        Me.ProcStep3TableAdapter.Connection.ConnectionString = cnnstr
        Me.ProcessTableAdapter.FillByProcID(Me.DyeDb.Process, ProcID)
        Me.ProcStep0TableAdapter.FillStep0(Me.DyeDb.ProcStep0, ProcID)

        Me.ProcStep12TableAdapter.FillStep0(Me.DyeDb.ProcStep12, ProcID)
        Me.ProcStep3TableAdapter.FillStep0(Me.DyeDb.ProcStep3, ProcID)
        ' StepName is made writable because the loop below and loadRecipe both assign it.
        Me.DyeDb.ProcStep12.Columns("StepName").ReadOnly = False

        If ProcID = 0 Then ' 新
            ' This blank Process row is the Current row that loadRecipe and loadProcess later
            ' fill.
            Me.ProcessBindingSource.AddNew()
            Me.txt_FormNo.Text = "新单"
            Me.Text = "新工艺单"
        Else
            Me.Text = "修改工艺单"
            Me.txt_ColorNo.Enabled = False
            Me.btn_SearchColorNo.Enabled = False
            If Me.ProcStep0BindingSource.Count > 0 Then
                ' Only the first step-0 row's prtno sets the radio: 3 selects Step0Radio2, and any
                ' other value leaves the default.
                If Me.ProcStep0BindingSource.Current("prtno") = 3 Then
                    Me.Step0Radio2.Checked = True
                End If
            End If
            If Me.ProcStep3BindingSource.Count > 0 Then
                ' The prtno here is compared with 2.1, not with a whole number.
                If Me.ProcStep3BindingSource.Current("prtno") = 2.1 Then
                    Me.Step3Radio2.Checked = True
                End If
            End If
            SetEditModal()
            Me.DatePicker.Value = Me.ProcessBindingSource.Current("procdate")
            ' While editing, Grid2 and Grid3 get no new-row line, so their step lists cannot grow.
            Me.Grid2.AllowUserToAddRows = False
            Me.Grid3.AllowUserToAddRows = False
        End If

        ' A step name is kept only on RowNo 1 of each step, so it shows once per group. loadRecipe
        ' follows the same rule.
        For Each r As DataRow In Me.DyeDb.ProcStep12.Rows
            If r("RowNo") > 1 Then
                r("StepName") = ""
            End If
        Next

        Me.Label9.Text = Me.Text
        ' SysOptionTB must hold at least one row here.
        Me.CheckBox1.Checked = SysOptionTB.Rows(0)("AutoPrint")

        txt_ColorNo.Select()
        txt_ColorNo.Focus()
    End Sub

    Private Sub RadioButton1_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Step0Radio1.CheckedChanged
        If Me.Step0Radio1.Checked Then
            Me.Label15.Text = "前处理"
            Me.Label24.Text = "前处理 温度"
        End If
    End Sub

    Private Sub RadioButton2_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Step0Radio2.CheckedChanged
        If Me.Step0Radio2.Checked Then
            Me.Label15.Text = "后处理"
            Me.Label24.Text = "后处理 温度"
        End If
    End Sub

    Private Sub Text2_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_ColorNo.Enter
        OldValue = Me.txt_ColorNo.Text.Trim
    End Sub
    Private Sub btn_SearchColorNo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_SearchColorNo.Click
        Dim frm As New Process_add_Search
        frm.Text1.Text = Me.txt_ColorNo.Text.Trim
        frm.ShowDialog()
        If frm.DialogResult = Windows.Forms.DialogResult.OK Then
            ' Tab 0 returns a recipe. Any other tab returns an earlier sheet, passed with its own
            ' RecId.
            If frm.TabControl1.SelectedIndex = 0 Then
                loadRecipe(frm.RecListBindingSource.Current("RecID"))
            Else
                loadProcess(frm.ProcessBindingSource.Current("ProcID"), frm.ProcessBindingSource.Current("RecId"))
            End If
            If ProcID = 0 Then
                Me.txt_DyeLotNo.Enabled = True
            End If
            SetEditModal()
            CalculateQty()
        End If
    End Sub
    ''' <summary>
    ''' This only ever enables controls, so the colour number stays locked when editing.
    ''' </summary>
    Sub SetEditModal()
        Me.btn_ProdName.Enabled = True
        Me.txt_remarks.Enabled = True
        Me.txt_MachineNo.Enabled = True
        Me.txt_weight.Enabled = True
        Me.txt_pieces.Enabled = True
        Me.txt_DyeLotNo.Enabled = True
        Me.ComboBox1.Enabled = True
    End Sub
    ''' <summary>
    ''' Recid must match a Recipe row. With none, bs.Current is Nothing and the copy below fails.
    ''' </summary>
    Sub loadRecipe(ByVal Recid As Integer)
        Dim ta As New DyeDbTableAdapters.RecipeTableAdapter
        Dim bs As New BindingSource
        bs.DataSource = Me.DyeDb
        bs.DataMember = "Recipe"
        ta.Connection.ConnectionString = cnnstr
        ta.Fill(Me.DyeDb.Recipe, Recid)
        ' This writes into the sheet's Current row, which is the row added on load for a new
        ' sheet.
        With Me.ProcessBindingSource
            .Current("Recid") = bs.Current("RecID")
            .Current("ColorNo") = bs.Current("ColorNo")
            .Current("CusID") = bs.Current("CusID")

            .Current("CusCode") = bs.Current("CusCode")
            .Current("CusName") = bs.Current("CusName")
            .Current("MatID") = bs.Current("MatID")
            .Current("MatCode") = bs.Current("MatCode")
            .Current("MatName") = bs.Current("MatName")
            .Current("ProdColor") = bs.Current("ProdColor")
            ' The sheet's remarks come from the recipe's RecRemarks.
            .Current("Remarks") = bs.Current("RecRemarks")

            .Current("Temp1") = bs.Current("Temp1")
            .Current("Temp2") = bs.Current("Temp2")
            .Current("Time1") = bs.Current("Time1")
            .Current("Time2") = bs.Current("Time2")
        End With
        ' EndEdit commits the copied values to the Process row.
        Me.ProcessBindingSource.EndEdit()
        ta.Dispose()

        ' Loading a recipe replaces all steps instead of merging them. Step 0 and step 3 stay
        ' empty after this.
        Me.DyeDb.ProcStep0.Clear()
        Me.DyeDb.ProcStep12.Clear()
        Me.DyeDb.ProcStep3.Clear()


        Dim recTa As New DyeDbTableAdapters.RecDetailTableAdapter
        Dim bs2 As New BindingSource
        bs2.DataSource = Me.DyeDb
        bs2.DataMember = "RecDetail"
        recTa.Connection.ConnectionString = cnnstr
        recTa.Fill(Me.DyeDb.RecDetail, Recid)


        For Each dr As DataRow In Me.DyeDb.RecDetail.Rows
            ' AddNew moves Current to the new row, so the With block fills that row.
            Me.ProcStep12BindingSource.AddNew()

            With Me.ProcStep12BindingSource
                .Current("DyeID") = dr("DyeID")
                .Current("DyeCode") = dr("DyeCode")
                .Current("DyeModel") = dr("DyeModel")
                .Current("DyeName") = dr("DyeName")
                .Current("DyeUnits") = dr("DyeUnits")
                .Current("DyeCategory") = dr("DyeCategory")
                ' The recipe's actual quantity becomes this sheet's basic quantity.
                .Current("BasicQyt") = dr("ActualQyt")
                ' Category 0 lines always take proportion 100, whatever the recipe holds.
                If dr("DyeCategory") = 0 Then
                    .Current("Proportion") = 100
                Else
                    .Current("Proportion") = dr("Proportion")
                End If
                .Current("Step") = dr("Step")
                .Current("RowNo") = dr("rowno")
                ' PrtNo mirrors the step number.
                .Current("PrtNo") = dr("Step")

                If dr("RowNo") = 1 Then
                    .Current("StepName") = dr("StepName")
                End If

            End With

        Next
        recTa.Dispose()
    End Sub


End Class
