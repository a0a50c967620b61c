''' <summary>
''' Starts a new, empty dataset in the workspace: the user names its columns, one per box, and then
''' types the values into the workspace's grid.
''' </summary>
Public Class frmNewDataset
    ''' <summary> The workspace whose dataset is replaced. </summary>
    Public PermutationForm As frmPermutation
    Private NameBoxes As New List(Of TextBox)

    Private Sub frmNewDataset_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        modChangeLanguage.NewDataset_Language(Me)
        modSkin.frmSkin(Me, True, Nothing)
        NameBoxes.Add(txtName1)
        AddHandler txtName1.TextChanged, AddressOf NameBox_TextChanged
    End Sub

    ''' <summary> Typing into the last box adds an empty box below it. </summary>
    Private Sub NameBox_TextChanged(sender As Object, e As EventArgs)
        If sender IsNot NameBoxes.Last OrElse CType(sender, TextBox).Text = "" Then Exit Sub
        Dim txtName As New TextBox With {.Name = "txtName" & (NameBoxes.Count + 1), .Size = txtName1.Size, .TabIndex = NameBoxes.Count,
                                         .Location = New Point(txtName1.Left, NameBoxes.Last.Bottom + 6)}
        pnlNames.Controls.Add(txtName)
        NameBoxes.Add(txtName)
        AddHandler txtName.TextChanged, AddressOf NameBox_TextChanged
    End Sub

    Private Sub btnConfirm_Click(sender As Object, e As EventArgs) Handles btnConfirm.Click
        ' The empty boxes at the end are not columns.
        Dim Names As List(Of String) = NameBoxes.Select(Function(t) t.Text.Trim).ToList
        While Names.Count > 0 AndAlso Names.Last = ""
            Names.RemoveAt(Names.Count - 1)
        End While
        If Names.Count = 0 Then
            MsgBox(strLanguage_NewDataset(7), MsgBoxStyle.Exclamation)
            Exit Sub
        ElseIf Names.Contains("") Then
            MsgBox(strLanguage_NewDataset(5), MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        Dim Repeated As String = Names.GroupBy(Function(s) s.ToLower).Where(Function(g) g.Count > 1).Select(Function(g) g.First).FirstOrDefault
        If Repeated IsNot Nothing Then
            MsgBox(strLanguage_NewDataset(6) & Repeated, MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        ' The grid is unbound before the columns change, then bound again as the workspace does.
        With PermutationForm
            .dgvData.DataSource = Nothing
            .dtVariables.Clear()
            .dtVariables.Columns.Clear()
            For Each strName As String In Names
                .dtVariables.Columns.Add(CheckForDuplicateColumnNameOnDatatable(.dtVariables, strName, 1), GetType(Double))
            Next
            BindTableToGrid(.dgvData, .dtVariables)
            .rtbOutput.Text = ""
        End With
        Me.DialogResult = DialogResult.OK
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub
End Class
