''' <summary>
''' A dialog that has the user choose two different columns of the permutation form's data, holding
''' local errors of a mean model and of a prediction model, plus a replicate count. Load fills the
''' variable list from the header texts of frm.dgvData, so frm must be assigned before the dialog is
''' shown. The load buttons copy the list's selection into either combo box by position. OK checks
''' every choice and that both columns of frm.dtVariables are numeric before it returns
''' DialogResult.OK.
''' </summary>
Public Class frmMeanModelPermutationDialog
    Public strLanguage_MeanModelPermutationDialog() As String
    Public strLanguage_MeanModelPermutationDialog_Tips() As String
    Public frm As frmPermutation = Nothing
    Dim ColumnNames As New List(Of String)

    ''' <summary>
    ''' Closing a modal dialog without a DialogResult reports Cancel to the caller.
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Private Sub frmMeanModelPermutationDialog_Load(sender As Object, e As EventArgs) Handles Me.Load
        Try
            Call MeanModelPermutationDialog_Language(Me)

            'Implement Skin
            Call frmSkin(Me, True, Nothing)

            For i = 0 To frm.dgvData.ColumnCount - 1
                ColumnNames.Add(frm.dgvData.Columns(i).HeaderText)
            Next

            lsbVariables.DataSource = ColumnNames

            lsbVariables.ClearSelected()

            ' Each combo box gets its own array copy rather than the shared list, so its binding
            ' has its own position and its selection does not move with the list box or with the
            ' other combo box.
            Dim ColumnNames_1(ColumnNames.Count - 1) As String
            ColumnNames.CopyTo(ColumnNames_1)
            cbLocalErrorsMeanModel.DataSource = ColumnNames_1

            ' Clearing both SelectedIndex and Text leaves no column preselected, which OK then
            ' rejects until one is picked.
            cbLocalErrorsMeanModel.SelectedIndex = -1
            cbLocalErrorsMeanModel.Text = ""

            Dim ColumnNames_2(ColumnNames.Count - 1) As String
            ColumnNames.CopyTo(ColumnNames_2)
            cbLocalErrorsPredictionModel.DataSource = ColumnNames_2

            cbLocalErrorsPredictionModel.SelectedIndex = -1
            cbLocalErrorsPredictionModel.Text = ""
        Catch ex As Exception
            Call CreateCrashFile(ex, True, "", MsgBoxStyle.Exclamation)

            ' Setting Cancel closes the dialog after a load failure.
            Me.DialogResult = Windows.Forms.DialogResult.Cancel
        End Try
    End Sub

    Private Sub btnLoadLocalErrorsMeanModel_Click(sender As Object, e As EventArgs) Handles btnLoadLocalErrorsMeanModel.Click
        ' All three controls come from the same header order, so a list index names the same
        ' column in the combo box.
        If lsbVariables.SelectedIndex <> -1 Then cbLocalErrorsMeanModel.SelectedItem = cbLocalErrorsMeanModel.Items(lsbVariables.SelectedIndex)
    End Sub

    Private Sub btnLoadLocalErrorsPredictionModel_Click(sender As Object, e As EventArgs) Handles btnLoadLocalErrorsPredictionModel.Click
        If lsbVariables.SelectedIndex <> -1 Then cbLocalErrorsPredictionModel.SelectedItem = cbLocalErrorsPredictionModel.Items(lsbVariables.SelectedIndex)
    End Sub

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        ' The checks run in this order: prediction column, then mean column, then distinct
        ' columns, then replicates, then numeric content. Each failure shows its own message and
        ' sets None, which keeps the dialog open.
        If cbLocalErrorsPredictionModel.SelectedIndex <> -1 AndAlso cbLocalErrorsPredictionModel.Text <> "" Then
            'Prediction Model
            If cbLocalErrorsMeanModel.SelectedIndex <> -1 AndAlso cbLocalErrorsMeanModel.Text <> "" Then
                'Local Errors of Mean Model
                If cbLocalErrorsMeanModel.SelectedIndex <> cbLocalErrorsPredictionModel.SelectedIndex Then
                    'Replicates
                    If txtReplicates.Text <> "" Then
                        ' The combo index is used directly as the column index into dtVariables,
                        ' so the grid's columns must line up with that table's columns.
                        Dim LocalErrorsOfUnivariateModel() As String = GetColumnAsStringArray(frm.dtVariables, cbLocalErrorsMeanModel.SelectedIndex, Nothing, False, True)
                        Dim LocalErrorsOfPredictionModel() As String = GetColumnAsStringArray(frm.dtVariables, cbLocalErrorsPredictionModel.SelectedIndex, Nothing, False, True)
                        If isNumericArray(LocalErrorsOfPredictionModel) = True Then
                            If isNumericArray(LocalErrorsOfUnivariateModel) = True Then
                                ' This is the only path that sets OK.
                                Me.DialogResult = Windows.Forms.DialogResult.OK
                            Else
                                MsgBox(strLanguage_MeanModelPermutationDialog(8), MsgBoxStyle.Exclamation)
                            End If
                        Else
                            MsgBox(strLanguage_MeanModelPermutationDialog(7), MsgBoxStyle.Exclamation)
                        End If
                    Else
                        MsgBox(strLanguage_MeanModelPermutationDialog(9), MsgBoxStyle.Exclamation)
                    End If
                Else
                    MsgBox(strLanguage_MeanModelPermutationDialog(10), MsgBoxStyle.Exclamation)
                    Me.DialogResult = Windows.Forms.DialogResult.None
                End If
            Else
                MsgBox(strLanguage_MeanModelPermutationDialog(12), MsgBoxStyle.Exclamation)
                Me.DialogResult = Windows.Forms.DialogResult.None
            End If
        Else
            MsgBox(strLanguage_MeanModelPermutationDialog(11), MsgBoxStyle.Exclamation)
            Me.DialogResult = Windows.Forms.DialogResult.None
        End If
    End Sub

    ''' <summary>
    ''' Entering or clicking the box opens an input prompt. The text changes only when the prompt
    ''' returns True, and the value is rounded to an integer through CInt.
    ''' </summary>
    Private Sub txtReplicates_Enter_Click(sender As Object, e As EventArgs) Handles txtReplicates.Enter, txtReplicates.Click
        Dim decReplicates As Decimal = -1
        If TypeBox(strLanguage_MeanModelPermutationDialog(13), decReplicates, "", 99, 99999, 0, 0, True) = True Then
            txtReplicates.Text = CInt(decReplicates).ToString()
        End If
    End Sub
End Class
