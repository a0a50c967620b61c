''' <summary>
''' Lets the user pick a local-errors column and a factor column from the parent permutation form,
''' plus a confidence level and a Blom transformation entry, before the dialog returns OK. Load
''' copies the grid's header texts into a list box and two combo boxes in the same order, so a
''' selected index in any of them is a column position. The two Load buttons copy the list-box
''' choice into a combo box. OK validates every field and reads the chosen columns from the parent's
''' dtVariables by those indices, so frm must be set before the dialog is shown.
''' </summary>
Public Class frmSKFactorAffectingCostDialog

    Public strLanguage_SKFactorAffectingCostDialog() As String
    Public strLanguage_SKFactorAffectingCostDialog_Tips() As String

    ''' <summary>
    ''' Parent form: Load reads its dgvData headers and OK reads its dtVariables by the same index,
    ''' so both need their columns in the same order.
    ''' </summary>
    Public frm As frmPermutation = Nothing
    Private ColumnNames As New List(Of String)

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Private Sub frmSKFactorAffectingCostDialog_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Try

            Call SKFactorAffectingCostDialog_Language(Me)

            Call frmSkin(Me, True, Nothing)

            For i = 0 To frm.dgvData.ColumnCount - 1
                ColumnNames.Add(frm.dgvData.Columns(i).HeaderText)
            Next

            lsbVariables.DataSource = ColumnNames

            lsbVariables.ClearSelected()

            ' Each combo box gets its own array copy, because two controls bound to one list share
            ' a currency manager and their selections would move together.
            Dim LocalErrorsNames(ColumnNames.Count - 1) As String
            ColumnNames.CopyTo(LocalErrorsNames)

            cbLocalErrors.DataSource = LocalErrorsNames
            ' Both combos start with nothing selected, so OK's checks force the user to make an
            ' explicit choice.
            cbLocalErrors.SelectedIndex = -1
            cbLocalErrors.Text = ""

            Dim FactorNames(ColumnNames.Count - 1) As String
            ColumnNames.CopyTo(FactorNames)

            cbFactorArray.DataSource = FactorNames
            cbFactorArray.SelectedIndex = -1
            cbFactorArray.Text = ""

            cbBlomTransformation.Items.Add(strLanguage_SKFactorAffectingCostDialog(15))
            cbBlomTransformation.Items.Add(strLanguage_SKFactorAffectingCostDialog(16))
            cbBlomTransformation.Items.Add(strLanguage_SKFactorAffectingCostDialog(17))
            ' Item 0 is the default, but OK rejects index 0, so the user must pick the second or
            ' third entry.
            cbBlomTransformation.SelectedItem = cbBlomTransformation.Items(0)

        Catch ex As Exception

            Call CreateCrashFile(ex, True, "", MsgBoxStyle.Exclamation)

            ' Setting DialogResult on a modal form closes it, so a failed load, including an unset
            ' frm, ends the dialog as cancelled.
            Me.DialogResult = System.Windows.Forms.DialogResult.Cancel

        End Try

    End Sub

    Private Sub btnLoadLocalErrors_Click(sender As Object, e As EventArgs) Handles btnLoadLocalErrors.Click
        ' All three lists share one order, so the list-box index picks the same column in the
        ' combo; with nothing selected, the button does nothing.
        If Not lsbVariables.SelectedIndex = -1 Then
            cbLocalErrors.SelectedItem = cbLocalErrors.Items(lsbVariables.SelectedIndex)
        End If
    End Sub

    Private Sub btnLoadPredictions_Click(sender As Object, e As EventArgs) Handles btnLoadPredictions.Click
        If Not lsbVariables.SelectedIndex = -1 Then
            cbFactorArray.SelectedItem = cbFactorArray.Items(lsbVariables.SelectedIndex)
        End If
    End Sub

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        If Not cbLocalErrors.SelectedIndex = -1 AndAlso Not cbLocalErrors.Text = "" Then
            If Not cbFactorArray.SelectedIndex = -1 AndAlso Not cbFactorArray.Text = "" Then
                ' Equal indices mean the same column was chosen for both roles.
                If Not cbLocalErrors.SelectedIndex = cbFactorArray.SelectedIndex Then
                    If Not txtConfidenceLevel.Text = "" Then
                        If Not cbBlomTransformation.SelectedIndex = -1 AndAlso Not cbBlomTransformation.SelectedIndex = 0 Then
                            ' The combo index is used directly as the column index into
                            ' dtVariables.
                            Dim LocalErrorsArray() As String = GetColumnAsStringArray(frm.dtVariables, cbLocalErrors.SelectedIndex, Nothing, False, True)
                            Dim FactorArray() As String = GetColumnAsStringArray(frm.dtVariables, cbFactorArray.SelectedIndex, Nothing, False, True)
                            ' The factor column is tested only after the local-errors column
                            ' passes, so each failure gets its own message.
                            If isNumericArray(LocalErrorsArray) Then
                                If isNumericArray(FactorArray) Then
                                    Me.DialogResult = System.Windows.Forms.DialogResult.OK
                                Else
                                    MsgBox(strLanguage_SKFactorAffectingCostDialog(7), MsgBoxStyle.Exclamation)
                                    ' None keeps the dialog open so the user can correct the
                                    ' choice.
                                    Me.DialogResult = System.Windows.Forms.DialogResult.None
                                    Exit Sub
                                End If
                            Else
                                MsgBox(strLanguage_SKFactorAffectingCostDialog(8), MsgBoxStyle.Exclamation)
                                Me.DialogResult = System.Windows.Forms.DialogResult.None
                                Exit Sub
                            End If
                        Else
                            MsgBox(strLanguage_SKFactorAffectingCostDialog(9), MsgBoxStyle.Exclamation)
                            Me.DialogResult = System.Windows.Forms.DialogResult.None
                        End If
                    Else
                        MsgBox(strLanguage_SKFactorAffectingCostDialog(13), MsgBoxStyle.Exclamation)
                        Me.DialogResult = System.Windows.Forms.DialogResult.None
                    End If
                Else
                    MsgBox(strLanguage_SKFactorAffectingCostDialog(10), MsgBoxStyle.Exclamation)
                    Me.DialogResult = System.Windows.Forms.DialogResult.None
                End If
            Else
                MsgBox(strLanguage_SKFactorAffectingCostDialog(11), MsgBoxStyle.Exclamation)
                Me.DialogResult = System.Windows.Forms.DialogResult.None
            End If
        Else
            MsgBox(strLanguage_SKFactorAffectingCostDialog(12), MsgBoxStyle.Exclamation)
            Me.DialogResult = System.Windows.Forms.DialogResult.None
        End If

    End Sub

    Private Sub txtConfidenceLevel_Enter_MouseClick(sender As Object, e As EventArgs) Handles txtConfidenceLevel.Enter, txtConfidenceLevel.MouseClick

        Dim result As Decimal = MinDecimal

        ' Runs on both focus and click, passing 0.1 and 0.99 as bounds; the text changes only when
        ' TypeBox returns True, for example to 0.95.
        If TypeBox(strLanguage_SKFactorAffectingCostDialog(18), result, "", 0.1D, 0.99D, 0, 0, True) Then
            txtConfidenceLevel.Text = result
        End If

    End Sub

End Class
