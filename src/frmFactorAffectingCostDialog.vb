''' <summary>
''' Dialog that lets the user pick two columns of the parent permutation form's grid, one as the
''' factor and one as the local errors, plus a replicate count, and checks the choice before
''' returning OK. Load fills a variable list and both combo boxes from the header text of
''' frm.dgvData in the same order. The load buttons copy a list selection into a combo by index. OK
''' reads the chosen columns from frm.dtVariables by those indexes, so frm must be set before the
''' dialog is shown.
''' </summary>
Public Class frmFactorAffectingCostDialog
    Public strLanguage_FactorAffectingCostDialog() As String
    Public strLanguage_FactorAffectingCostDialog_Tips() As String
    Public frm As frmPermutation = Nothing
    Private ColumnNames As New List(Of String)
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Close()
    End Sub
    Private Sub frmFactorAffectingCostDialog_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Try
            FactorAffectingCostDialog_Language(Me)
            frmSkin(Me, True, Nothing)

            'obtain the column names of the data grid view
            For i As Integer = 0 To frm.dgvData.ColumnCount - 1
                ColumnNames.Add(frm.dgvData.Columns(i).HeaderText)
            Next

            ' Header texts are gathered in grid order, so an index in the list, either combo or
            ' dtVariables refers to the same column.
            lsbVariables.DataSource = ColumnNames
            lsbVariables.ClearSelected()

            ' Each combo gets its own array copy. A shared data source would share one binding
            ' position, so choosing a factor would also move the local errors selection.
            Dim ColumnNamesArray1(ColumnNames.Count - 1) As String
            ColumnNames.CopyTo(ColumnNamesArray1)
            cbFactor.DataSource = ColumnNamesArray1
            ' Starting with no item and empty text makes OK reject the form until both columns are
            ' chosen.
            cbFactor.SelectedIndex = -1
            cbFactor.Text = ""

            Dim ColumnNamesArray2(ColumnNames.Count - 1) As String
            ColumnNames.CopyTo(ColumnNamesArray2)
            cbLocalErrors.DataSource = ColumnNamesArray2
            cbLocalErrors.SelectedIndex = -1
            cbLocalErrors.Text = ""

        Catch ex As Exception
            ' Any failure while filling the lists, including an unset frm, records a crash file
            ' and marks the dialog as cancelled.
            CreateCrashFile(ex, True, "", MsgBoxStyle.Exclamation)
            DialogResult = Windows.Forms.DialogResult.Cancel
        End Try
    End Sub
    Private Sub btnLoadFactor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLoadFactor.Click
        If lsbVariables.SelectedIndex <> -1 Then
            ' The same index works in both controls because they list the same names. For example,
            ' the third list entry (index 2) selects combo item 2.
            cbFactor.SelectedItem = cbFactor.Items(lsbVariables.SelectedIndex)
        End If
    End Sub
    Private Sub btnLoadLocalErrors_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLoadLocalErrors.Click
        If lsbVariables.SelectedIndex <> -1 Then
            cbLocalErrors.SelectedItem = cbLocalErrors.Items(lsbVariables.SelectedIndex)
        End If
    End Sub
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click

        If cbLocalErrors.SelectedIndex <> -1 AndAlso cbLocalErrors.Text <> "" Then
            If cbFactor.SelectedIndex <> -1 AndAlso cbFactor.Text <> "" Then
                ' Indexes are compared rather than text, so the same column cannot be both factor
                ' and local errors.
                If cbFactor.SelectedIndex <> cbLocalErrors.SelectedIndex Then
                    If txtReplicates.Text <> "" Then

                        ' The combo index is used as the column position in dtVariables.
                        Dim LocalErrors() As String = GetColumnAsStringArray(frm.dtVariables, cbLocalErrors.SelectedIndex, Nothing, False, True)
                        Dim Factor() As String = GetColumnAsStringArray(frm.dtVariables, cbFactor.SelectedIndex, Nothing, False, True)

                        If isNumericArray(LocalErrors) = True Then
                            If isNumericArray(Factor) = True Then
                                Me.DialogResult = Windows.Forms.DialogResult.OK
                            Else
                                MsgBox(strLanguage_FactorAffectingCostDialog(8), MsgBoxStyle.Exclamation)
                            End If
                        Else
                            MsgBox(strLanguage_FactorAffectingCostDialog(7), MsgBoxStyle.Exclamation)
                        End If
                    Else
                        MsgBox(strLanguage_FactorAffectingCostDialog(9), MsgBoxStyle.Exclamation)
                    End If
                Else
                    MsgBox(strLanguage_FactorAffectingCostDialog(10), MsgBoxStyle.Exclamation)
                    ' None keeps the modal dialog open so the user can correct the choice.
                    Me.DialogResult = Windows.Forms.DialogResult.None
                End If
            Else
                MsgBox(strLanguage_FactorAffectingCostDialog(12), MsgBoxStyle.Exclamation)
                Me.DialogResult = Windows.Forms.DialogResult.None
            End If
        Else
            MsgBox(strLanguage_FactorAffectingCostDialog(11), MsgBoxStyle.Exclamation)
            Me.DialogResult = Windows.Forms.DialogResult.None
        End If


    End Sub
    Private Sub txtReplicates_Enter_Click(sender As Object, e As EventArgs) Handles txtReplicates.Click, txtReplicates.Enter
        Dim NumResult As Decimal = -1


        ' The prompt opens on click or focus. The text changes only when it returns True, so
        ' cancelling keeps the previous count. CInt rounds the decimal result to a whole number.
        If TypeBox(strLanguage_FactorAffectingCostDialog(13), NumResult, "", 99, 99999, 0, 0, True) Then
            txtReplicates.Text = CInt(NumResult).ToString
        End If
    End Sub
    Private Sub txtReplicates_TextChanged(sender As Object, e As EventArgs) Handles txtReplicates.TextChanged
    End Sub
End Class
