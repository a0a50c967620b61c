''' <summary>
''' Lets the user pick two columns of the calling permutation form's grid: one holding local errors
''' and one holding over/under-estimation values, plus a replicate count typed through a prompt box.
''' On load, the grid's column headers fill a list box and two combo boxes in the same order, so a
''' list-box index can be copied directly to either combo. OK checks the choices and the column
''' contents, then sets DialogResult to OK. Any failed check shows a localized message instead.
''' </summary>
Public Class frmOverUnderEstimationDialog

    ''' <summary>
    ''' Localized UI strings; indexes 7 to 13 supply this dialog's messages and the replicate
    ''' prompt.
    ''' </summary>
    Public strLanguage_OverUnderEstimationDialog() As String
    Public strLanguage_OverUnderEstimationDialog_Tips() As String
    ''' <summary>
    ''' Must be assigned before the dialog is shown, because Load reads its grid columns; if it is
    ''' Nothing, the exception is caught and the dialog cancels.
    ''' </summary>
    Public frm As frmPermutation = Nothing

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Header texts in grid column order; every list and combo here is built from this order.
    ''' </summary>
    Dim ColumnNames As New List(Of String)

    Private Sub frmOverUnderEstimationDialog_Load(sender As Object, e As EventArgs) Handles Me.Load
        Try
            Call OverUnderEstimationDialog_Language(Me)
            Call modSkin.frmSkin(Me, True, Nothing)

            'Copy in the variables
            For i As Integer = 0 To Me.frm.dgvData.ColumnCount - 1
                ColumnNames.Add(Me.frm.dgvData.Columns(i).HeaderText)
            Next

            'Load the lsb
            Me.lsbVariables.DataSource = ColumnNames

            'Clear the selection
            Me.lsbVariables.ClearSelected()

            'Copy the column names
            Dim cbsourceLocal(ColumnNames.Count - 1) As String

            'Copy the samples to the dropdown list
            ColumnNames.CopyTo(cbsourceLocal)
            Me.cbLocalErrors.DataSource = cbsourceLocal
            ' Starts both combos blank so that OK can detect when no choice was made.
            Me.cbLocalErrors.SelectedIndex = -1
            Me.cbLocalErrors.Text = ""

            'Copy the column names
            Dim cbsourceOver(ColumnNames.Count - 1) As String

            'Copy the samples to the dropdown list
            ColumnNames.CopyTo(cbsourceOver)
            Me.cbOverUnderEstimation.DataSource = cbsourceOver
            Me.cbOverUnderEstimation.SelectedIndex = -1
            Me.cbOverUnderEstimation.Text = ""

        Catch ex As Exception
            Call CreateCrashFile(ex, True, "", MsgBoxStyle.Exclamation)
            ' Setting Cancel on a shown form closes it, so a failed load never leaves a
            ' half-filled dialog.
            Me.DialogResult = DialogResult.Cancel
        End Try
    End Sub

    Private Sub btnLoadLocalErrors_Click(sender As Object, e As EventArgs) Handles btnLoadLocalErrors.Click
        If Me.lsbVariables.SelectedIndex = -1 Then
        Else
            ' Valid because the combo items are copies of the list-box data in the same order;
            ' nothing happens when no variable is highlighted.
            Me.cbLocalErrors.SelectedItem = Me.cbLocalErrors.Items(Me.lsbVariables.SelectedIndex)
        End If
    End Sub
    Private Sub btnLoadOverUnderEstimation_Click(sender As Object, e As EventArgs) Handles btnLoadOverUnderEstimation.Click
        If Me.lsbVariables.SelectedIndex = -1 Then
        Else
            Me.cbOverUnderEstimation.SelectedItem = Me.cbOverUnderEstimation.Items(Me.lsbVariables.SelectedIndex)
        End If
    End Sub

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        If Not Me.cbLocalErrors.SelectedIndex = -1 AndAlso Not Me.cbLocalErrors.Text = "" Then
            If Not Me.cbOverUnderEstimation.SelectedIndex = -1 AndAlso Not Me.cbOverUnderEstimation.Text = "" Then
                ' Both combos share the same ordering, so equal indexes mean the same variable.
                If Not Me.cbLocalErrors.SelectedIndex = Me.cbOverUnderEstimation.SelectedIndex Then

                    If Not Me.txtReplicates.Text = "" Then
                        ' The combo index is used as the column position in dtVariables.
                        Dim LocalErrorsArray() As String = GetColumnAsStringArray(Me.frm.dtVariables, Me.cbLocalErrors.SelectedIndex, Nothing, False, True)
                        Dim OverUnderEstimationArray() As String = GetColumnAsStringArray(Me.frm.dtVariables, Me.cbOverUnderEstimation.SelectedIndex, Nothing, False, True)

                        'Test the arrays for numeric
                        If isNumericArray(LocalErrorsArray) Then
                            If isNumericBoolean(OverUnderEstimationArray) Then
                                Me.DialogResult = DialogResult.OK
                            Else
                                MsgBox(strLanguage_OverUnderEstimationDialog(7), MsgBoxStyle.Exclamation)
                            End If
                        Else
                            MsgBox(strLanguage_OverUnderEstimationDialog(8), MsgBoxStyle.Exclamation) 'Local error should be numeric
                        End If
                    Else
                        MsgBox(strLanguage_OverUnderEstimationDialog(9), MsgBoxStyle.Exclamation) 'You need to select Replicates
                    End If

                Else
                    MsgBox(strLanguage_OverUnderEstimationDialog(10), MsgBoxStyle.Exclamation) 'The two selections cannot be the same variable
                    ' DialogResult None keeps the dialog open after the message so the user can
                    ' correct the selection.
                    Me.DialogResult = DialogResult.None
                End If
            Else
                MsgBox(strLanguage_OverUnderEstimationDialog(11), MsgBoxStyle.Exclamation) 'You need to select an under/overestimation variable
                Me.DialogResult = DialogResult.None
            End If
        Else
            MsgBox(strLanguage_OverUnderEstimationDialog(12), MsgBoxStyle.Exclamation) 'You need to select a local error variable
            Me.DialogResult = DialogResult.None
        End If
    End Sub

    Private Sub txtReplicates_Enter_Click(sender As Object, e As EventArgs) Handles txtReplicates.Enter, txtReplicates.Click
        Dim decReplicates As Decimal = -1
        ' The text box is filled only by this prompt. When the prompt returns False, the previous
        ' text stays.
        If TypeBox(strLanguage_OverUnderEstimationDialog(13), decReplicates, "", 99, 99999, 0, 0, True) Then
            ' Convert.ToInt32 rounds half to even, so a value of 150.5 becomes "150".
            Me.txtReplicates.Text = Convert.ToInt32(decReplicates).ToString
        End If
    End Sub

    Private Sub txtReplicates_TextChanged(sender As Object, e As EventArgs) Handles txtReplicates.TextChanged

    End Sub
End Class
