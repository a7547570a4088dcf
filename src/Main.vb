Imports System.Data.SqlClient

''' <summary>
''' The main window: its menu opens the program's forms.
''' </summary>
Public Class Main

    Private Sub mnu_Recipe_Click(sender As Object, e As EventArgs) Handles mnu_Recipe.Click
        Dim f As New Recipe
        ' ShowDialog does not dispose the form when it closes, so each handler disposes the form
        ' itself.
        f.ShowDialog()
        f.Dispose()
    End Sub

    Private Sub mnu_NewProcess_Click(sender As Object, e As EventArgs) Handles mnu_NewProcess.Click
        ' ProcID 0 opens the dialog as a new sheet. OpenSavedSheet passes a stored ProcID instead.
        Dim f As New Process_Add With {.ProcID = 0}
        f.ShowDialog()
        f.Dispose()
    End Sub

    Private Sub mnu_NewCorrective_Click(sender As Object, e As EventArgs) Handles mnu_NewCorrective.Click
        Dim f As New Corrective_add With {.ProcID = 0}
        f.ShowDialog()
        f.Dispose()
    End Sub

    Private Sub mnu_EditProcess_Click(sender As Object, e As EventArgs) Handles mnu_EditProcess.Click
        OpenSavedSheet(1)
    End Sub

    Private Sub mnu_EditCorrective_Click(sender As Object, e As EventArgs) Handles mnu_EditCorrective.Click
        OpenSavedSheet(2)
    End Sub

    ''' <summary>
    ''' Asks for the form number of a saved sheet of the category (1 process sheet, 2 corrective
    ''' sheet) and opens it.
    ''' </summary>
    Sub OpenSavedSheet(ByVal FormCategory As Integer)
        ' InputBox returns an empty string on Cancel, so Cancel and a blank number both stop at
        ' the check below.
        Dim formno As String = InputBox("请输入单号", If(FormCategory = 1, "修改工艺单", "修改加修单")).Trim
        If formno = "" Then Exit Sub
        Dim id As Object
        Using cnn As New SqlConnection(cnnstr),
            cmd As New SqlCommand("select ProcID from Process where FormNo = @FormNo and FormCategory = @FormCategory", cnn)
            cmd.Parameters.AddWithValue("@FormNo", formno)
            cmd.Parameters.AddWithValue("@FormCategory", FormCategory)
            cnn.Open()
            ' ExecuteScalar gives Nothing when no row matches. If several rows match, the first
            ' row's ProcID is used.
            id = cmd.ExecuteScalar()
        End Using
        ' Both no row and a ProcID of 0 stop here, since 0 would open the dialog as a new sheet.
        If isnull(id, 0) = 0 Then
            MsgBox("没有这个单号：" & formno, vbExclamation, "提示")
            Exit Sub
        End If
        ' Category 1 opens Process_Add, and any other category opens Corrective_add.
        If FormCategory = 1 Then
            ' id comes from ExecuteScalar as an Object and is converted to ProcID's type on
            ' assignment.
            Dim f As New Process_Add With {.ProcID = id}
            f.ShowDialog()
            f.Dispose()
        Else
            Dim f As New Corrective_add With {.ProcID = id}
            f.ShowDialog()
            f.Dispose()
        End If
    End Sub

    Private Sub mnu_SysConfig_Click(sender As Object, e As EventArgs) Handles mnu_SysConfig.Click
        Dim f As New SysConfig
        f.ShowDialog()
        f.Dispose()
    End Sub

    Private Sub mnu_Exit_Click(sender As Object, e As EventArgs) Handles mnu_Exit.Click
        Me.Close()
    End Sub
End Class
