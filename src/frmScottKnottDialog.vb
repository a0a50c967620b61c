''' <summary>
''' Lets the user pick grid columns from the frmPermutation held in frm, a confidence level and a
''' Blom transformation option for a Scott-Knott run. The caller must set frm, the language arrays
''' and IndexesToBeSelectedByDefault before the form loads, because Load reads them. Loading copies
''' the highlighted columns into the target list and records their grid indexes in
''' lstSelectedColumnIndexes for the caller to read. OK closes the dialog only when all three inputs
''' pass its checks.
''' </summary>
Public Class frmScottKnottDialog

    Public strLanguage_ScottKnottDialog(), strLanguage_ScottKnottDialog_Tips() As String
    Public frm As frmPermutation = Nothing
    Public lstSelectedColumnIndexes As New List(Of Integer)
    Public IndexesToBeSelectedByDefault As New List(Of Integer)

    Private ColumnNames As New List(Of String)

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub frmScottKnottDialog_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' change language
        Call modChangeLanguage.ScottKnottDialog_Language(Me)

        ' change skin
        Call modSkin.frmSkin(Me, True, Nothing)

        cbBlomTransformation.Items.Add(strLanguage_ScottKnottDialog(13))
        cbBlomTransformation.Items.Add(strLanguage_ScottKnottDialog(14))
        cbBlomTransformation.Items.Add(strLanguage_ScottKnottDialog(15))
        cbBlomTransformation.SelectedItem = cbBlomTransformation.Items.Item(0)

        ' set the list box with columns
        For i As Integer = 0 To frm.dgvData.ColumnCount - 1
            ColumnNames.Add(frm.dgvData.Columns(i).HeaderText)
        Next
        ' Binding a ListBox selects its first item, so the selection is cleared below before the
        ' defaults are applied.
        lsbFromVariables.DataSource = ColumnNames

        ' Remove SelectionIndexes of any loaded II
        lsbFromVariables.ClearSelected()

        ' Select all Variables selected by default
        For Each index In IndexesToBeSelectedByDefault
            ' Each default index must fall within the grid's column count, or SetSelected throws.
            lsbFromVariables.SetSelected(index, True)
        Next
    End Sub

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        If lsbToVariables.Items.Count > 0 Then
            If txtConfidenceLevel.Text <> "" Then
                ' The first option, preselected on load, is treated as no choice, so the user must
                ' pick a later one.
                If cbBlomTransformation.SelectedIndex <> -1 AndAlso cbBlomTransformation.SelectedIndex <> 0 Then
                    Me.DialogResult = Windows.Forms.DialogResult.OK
                Else
                    MsgBox(strLanguage_ScottKnottDialog(8), MsgBoxStyle.Exclamation)
                    Me.DialogResult = Windows.Forms.DialogResult.None
                End If
            Else
                MsgBox(strLanguage_ScottKnottDialog(9), MsgBoxStyle.Exclamation)
                Me.DialogResult = Windows.Forms.DialogResult.None
            End If
        Else
            MsgBox(strLanguage_ScottKnottDialog(10), MsgBoxStyle.Exclamation)
            Me.DialogResult = Windows.Forms.DialogResult.None
        End If
    End Sub

    Private Sub txtConfidenceLevel_Enter_MouseClick(sender As Object, e As EventArgs) Handles txtConfidenceLevel.MouseClick, txtConfidenceLevel.Enter
        Dim value As Decimal = MinDecimal
        ' The text changes only when TypeBox returns True. Otherwise the earlier value stays.
        If TypeBox(strLanguage_ScottKnottDialog(11), value, "", 0.1D, 0.99D, 0, 0, True) Then
            txtConfidenceLevel.Text = value
        End If
    End Sub

    Private Sub btnLoadVariables_Click(sender As Object, e As EventArgs) Handles btnLoadVariables.Click
        LoadVariablesToLsbToVariables()
    End Sub

    Private Sub LoadVariablesToLsbToVariables()
        If lsbFromVariables.SelectedIndices.Count > 0 Then
            ' The source list is locked until Reset so the recorded indexes match what is shown.
            Me.btnLoadVariables.Enabled = False
            lsbFromVariables.Enabled = False

            lsbToVariables.Items.Clear()
            lstSelectedColumnIndexes.Clear()

            ' List items map one-to-one to grid columns in order. Selecting the first and fourth
            ' columns therefore stores 0 and 3.
            For i = 0 To lsbFromVariables.SelectedIndices.Count - 1
                lsbToVariables.Items.Add(lsbFromVariables.SelectedItems(i))
                lstSelectedColumnIndexes.Add(lsbFromVariables.SelectedIndices(i))
            Next

            ' Pressing Enter now triggers OK's validation.
            Me.AcceptButton = btnOK
        End If
    End Sub

    Private Sub btnReset_Click(sender As Object, e As EventArgs) Handles btnReset.Click
        lsbToVariables.Items.Clear()
        lsbFromVariables.Enabled = True
        btnLoadVariables.Enabled = True
        ' DialogResult stays None, so the form stays open after a reset.
        Me.DialogResult = Windows.Forms.DialogResult.None
    End Sub
End Class
