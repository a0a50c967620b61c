''' <summary>
''' Lets the user pick columns from a list, copy them into a local-errors list, and accept only when
''' the values of those columns test as numeric. Load fills the source list with the caller form's
''' grid header texts when frm is set, otherwise with the column names of dtVariables, and then
''' preselects IndexesToBeSelectedByDefault. Loading copies the selection into lsbLocalErrors and
''' lstSelectedColumnIndexes and locks the source list until Reset. OK passes
''' lstSelectedColumnIndexes to the check against dtVariables, so the list positions are used as
''' column positions in that table.
''' </summary>
Public Class frmGlobalErrorsDialog
    Public frm As frmPermutation = Nothing
    Public dtVariables As DataTable = Nothing
    ''' <summary>
    ''' Holds the list positions of the loaded columns and is refilled by each load.
    ''' </summary>
    Public lstSelectedColumnIndexes As New List(Of Integer)
    ''' <summary>
    ''' Each index must fall within the count of names in the list, or SetSelected throws.
    ''' </summary>
    Public IndexesToBeSelectedByDefault As New List(Of Integer)
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub
    Private ColumnNames As New List(Of String)
    Private Sub frmGlobalErrorsDialog_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        modChangeLanguage.GlobalErrorsDialog_Language(Me)
        modSkin.frmSkin(Me, True, Nothing)

        If frm IsNot Nothing Then
            For i = 0 To frm.dgvData.ColumnCount - 1
                ColumnNames.Add(frm.dgvData.Columns(i).HeaderText)
            Next
            ' OK checks the values in the table that the grid's names came from.
            If dtVariables Is Nothing Then dtVariables = frm.dtVariables
        ElseIf dtVariables IsNot Nothing Then
            For i = 0 To dtVariables.Columns.Count - 1
                ColumnNames.Add(dtVariables.Columns(i).ColumnName)
            Next
        End If

        lsbFromVariables.DataSource = ColumnNames
        ' Binding a DataSource selects the first item by default, so this clears it before the
        ' defaults are applied.
        lsbFromVariables.ClearSelected()

        For Each i In IndexesToBeSelectedByDefault
            lsbFromVariables.SetSelected(i, True)
        Next
    End Sub
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        '------------------lsbLocal
        If lsbLocalErrors.Items.Count > 0 Then
            ' When this check fails, DialogResult is not set, so the dialog stays open after the
            ' warning.
            If isNumericArray(GetColumnsAsStringArray(dtVariables, lstSelectedColumnIndexes.ToArray, Nothing, False, True)) Then
                Me.DialogResult = Windows.Forms.DialogResult.OK
            Else
                MsgBox(strLanguage_GlobalErrorsDialog(8), MsgBoxStyle.Exclamation)
            End If
        Else
            MsgBox(strLanguage_GlobalErrorsDialog(10), MsgBoxStyle.Exclamation)
            Me.DialogResult = Windows.Forms.DialogResult.None
        End If
    End Sub

    Private Sub btnLoadVariables_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLoadVariables.Click
        LoadVariablesToLsbLocalErrors()
    End Sub

    Private Sub LoadVariablesToLsbLocalErrors()
        If lsbFromVariables.SelectedIndices.Count > 0 Then
            ' Disabling both controls freezes the choice, and only Reset turns them back on.
            btnLoadVariables.Enabled = False
            lsbFromVariables.Enabled = False
            lsbLocalErrors.Items.Clear()
            lstSelectedColumnIndexes.Clear()


            ' SelectedItems and SelectedIndices follow the same ascending order, so item n matches
            ' index n; selecting rows 3 then 1 stores 1, 3.
            For n As Integer = 0 To lsbFromVariables.SelectedIndices.Count - 1
                lsbLocalErrors.Items.Add(lsbFromVariables.SelectedItems(n))
                lstSelectedColumnIndexes.Add(lsbFromVariables.SelectedIndices(n))
            Next
            ' From here on, Enter triggers OK.
            AcceptButton = btnOK
        End If
    End Sub

    Private Sub btnReset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReset.Click
        lsbLocalErrors.Items.Clear()
        lsbFromVariables.Enabled = True
        btnLoadVariables.Enabled = True
        ' DialogResult stays None, so the dialog stays open after a reset.
        Me.DialogResult = Windows.Forms.DialogResult.None
    End Sub
End Class
