Imports StatREC.modCommon
Imports System.Windows.Forms


Public Class frmPredictionModelsDialog

    Public strLanguage_PredictionModelsDialog() As String
    Public strLanguage_PredictionModelsDialog_Tips() As String

    'Works like a Data Grid View used to show and save the sheet variables
    Public dgv As DataGridView
    Public dtVariables As DataTable 'DataTable used to set the input lsbFromVariables as ColumnNames in case dgvVariables is not set (available only when used scripts)

    'List containing the variables names (for lsbFromVariables) to be selected at the beginning
    Public IndexesToBeSelectedByDefault As New List(Of Integer)

    Public ExportationGroupEnabled As Boolean = False 'In case the groupbox is enabled (in case of show analysis or save analysis, true)

    Private ColumnNames As New List(Of String)
    ''' <summary>
    ''' Positions in ColumnNames, which match dgv column indexes because ColumnNames is filled in
    ''' column order; btnOK_Click relies on this.
    ''' </summary>
    Private lstToVariablesIndexes As New List(Of Integer)

    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Private Sub btnLoadVariables_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnLoadVariables.Click
        If lsbFromVariables.SelectedIndices.Count > 0 Then

            ' Loading is allowed once; a second load would add duplicates, so the controls stay
            ' disabled until Reset.
            btnLoadVariables.Enabled = False
            lsbFromVariables.Enabled = False

            'Loading the selected variables into the lsbToVariables
            For i = 0 To lsbFromVariables.SelectedIndices.Count - 1
                ' SelectedItems and SelectedIndices are read by the same position, so each name
                ' stays paired with its index.
                lsbToVariables.Items.Add(lsbFromVariables.SelectedItems(i))
                lstToVariablesIndexes.Add(lsbFromVariables.SelectedIndices(i))
            Next

            ' After loading, Enter confirms with OK instead of loading again.
            Me.AcceptButton = btnOK


        End If

    End Sub

    Private Sub frmPredictionModelsDialog_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        PredictionModelsDialog_Language(Me)

        'Set the skin of the form
        frmSkin(Me, True, Nothing)

        'Depending on what dgvVariables (normally used in a actual Excel sheet) or dtVariables (in case data was loaded in the memory through scripts) is set, the corresponding column names are loaded.
        If Not dgv Is Nothing Then
            For i = 0 To dgv.ColumnCount - 1
                ColumnNames.Add(dgv.Columns(i).HeaderText)
            Next

            lsbFromVariables.DataSource = ColumnNames

            ' Binding a DataSource can leave an item selected; clearing it means only
            ' IndexesToBeSelectedByDefault start selected.
            lsbFromVariables.ClearSelected()

        ElseIf Not dtVariables Is Nothing AndAlso dtVariables.Columns.Count > 0 AndAlso dtVariables.Rows.Count > 0 Then
            For i = 0 To dtVariables.Columns.Count - 1
                ColumnNames.Add(dtVariables.Columns(i).ColumnName)
            Next

            lsbFromVariables.DataSource = ColumnNames
            lsbFromVariables.ClearSelected()

        Else
            Me.Close() 'Closing in case no input variables column names are available.

            ' Skips the default selection, which would have no list to select in.
            Return
        End If

        'Showing to be selected by default (previously loaded even if the form messed and requires to show the same values)
        For Each index As Integer In IndexesToBeSelectedByDefault
            ' Each index must be below ColumnNames.Count, or SetSelected throws.
            lsbFromVariables.SetSelected(index, True)
        Next

    End Sub

    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnOK.Click
        Dim column As Integer

        Try
            ' At least two columns must be loaded.
            If lsbToVariables.Items.Count > 1 Then

                ' A replicate count is required only while its label is visible; the read-only
                ' text box is filled only by the prompt below.
                If lblReplicates.Visible = False OrElse txtRepetition.Text <> "" Then

                    btnOK.Enabled = False

                    'If DataGridView dgv is used (working with an actual excel sheet), this becomes selected
                    If Not dgv Is Nothing Then
                        dgv.ClearSelection()
                        For Each column In lstToVariablesIndexes
                            dgv.Columns(column).Selected = True
                        Next
                    End If

                    btnOK.Enabled = True
                    Me.DialogResult = DialogResult.OK
                    Me.Close()
                Else
                    MsgBox(strLanguage_PredictionModelsDialog(14), MsgBoxStyle.Exclamation)
                    Return
                End If
            Else
                MsgBox(strLanguage_PredictionModelsDialog(10), MsgBoxStyle.Exclamation)
            End If
        Catch ex As Exception
            btnOK.Enabled = True

            CreateCrashFile(ex, True, "", MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub btnReset_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnReset.Click
        ' Unbinding first forces the list to rebind to the same ColumnNames. Under Mono a bound
        ' list selects its first item when its selection is emptied at another position, so the
        ' selection is cleared before unbinding too.
        lsbFromVariables.ClearSelected()
        lsbFromVariables.DataSource = Nothing
        lsbToVariables.Items.Clear()
        lstToVariablesIndexes.Clear()

        lsbFromVariables.DataSource = ColumnNames
        ' As in Load, rebinding can leave an item selected, so the selection is cleared.
        lsbFromVariables.ClearSelected()

        btnLoadVariables.Enabled = True
        lsbFromVariables.Enabled = True
        Me.AcceptButton = btnLoadVariables
        ' btnReset is the CancelButton, so Esc resets as well. DialogResult stays None, which keeps
        ' the form open after a reset.
        Me.DialogResult = DialogResult.None
    End Sub

    Private Sub txtRepetition_Click(ByVal sender As Object, ByVal e As EventArgs) Handles txtRepetition.Enter, txtRepetition.Click

        Dim nmbRepetition As Decimal

        If TypeBox(strLanguage_PredictionModelsDialog(12), nmbRepetition, "", 99, 99999, 0, 0, True) Then
            txtRepetition.Text = nmbRepetition.ToString
        End If

    End Sub

    Private Sub lblReplicates_SizeChanged(ByVal sender As Object, ByVal e As EventArgs) Handles lblReplicates.SizeChanged
        'lblReplacates is anchored to the left so, it will resize based on number of alphanumeric characters. 
        'The goal is to reposition txtRepetition to 16 pixels over the lblReplacates width, as the left side of txtRepetition.BorderStyle = none can not be centered with the left side of lblReplacates.
        txtRepetition.Location = New System.Drawing.Point(lblReplicates.Location.X + lblReplicates.Width + 16, txtRepetition.Location.Y)
    End Sub

    Private Sub txtRepetition_TextChanged(sender As Object, e As EventArgs) Handles txtRepetition.TextChanged

    End Sub

End Class
