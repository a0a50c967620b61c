' Collects the inputs for a partial comparison from the columns of the parent frmPermutation grid:
' an indicator variable, two local-error columns, a percentile value and a replicate count. On
' load, the grid's header texts fill a list box and three combo boxes, each bound to its own copy
' of the names. The load buttons copy the list box position into a combo, and numeric entries come
' only through TypeBox prompts. OK checks the inputs in a fixed order. Any failure sets
' DialogResult to None so the dialog stays open; only full success sets OK.
Imports System.Windows.Forms

Public Class frmPartialComparisonDialog

#Region "Variables"
    ''' <summary>
    ''' Filled once in Load in grid column order. The OK handler passes combo indexes straight to
    ''' GetColumnAsStringArray as column positions, so this order is what ties a picked name to a
    ''' column of frm.dtVariables.
    ''' </summary>
    Dim ColumnNames As New List(Of String)
    Public strLanguage_PartialComparisonDialog() As String
    Public strLanguage_PartialComparisonDialog_Tips() As String
    Public SmallerOrLarger As Int32 = -1

    ''' <summary>
    ''' Must be assigned before the form loads, because Load reads frm.dgvData; if it is Nothing,
    ''' the catch writes a crash file and sets Cancel.
    ''' </summary>
    Public frm As frmPermutation = Nothing

#End Region


#Region "Buttons"

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Private Sub btnLoadIndicatorVariable_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLoadIndicatorVariable.Click
        If lsbVariables.SelectedIndex <> -1 Then
            ' Every combo holds the same names in the same order, so list box index n selects the
            ' same name here. With nothing selected (-1), the click does nothing.
            cbIndicatorVariable.SelectedItem = cbIndicatorVariable.Items(lsbVariables.SelectedIndex)
        End If
    End Sub

    Private Sub btnLoadLocalErrors1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLoadLocalErrors1.Click
        If lsbVariables.SelectedIndex <> -1 Then
            cbLocalErrors1.SelectedItem = cbLocalErrors1.Items(lsbVariables.SelectedIndex)
        End If
    End Sub

    Private Sub btnLoadLocalErrors2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLoadLocalErrors2.Click
        If lsbVariables.SelectedIndex <> -1 Then
            cbLocalErrors2.SelectedItem = cbLocalErrors2.Items(lsbVariables.SelectedIndex)
        End If
    End Sub

#End Region

#Region "Language"

    Private Sub frmPartialComparisonDialog_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try

            Call PartialComparisonDialog_Language(Me)

            Call frmSkin(Me, True, Nothing)

            ' A grid with columns A, B, C gives ColumnNames A, B, C at indexes 0 to 2.
            For i = 0 To frm.dgvData.ColumnCount - 1
                ColumnNames.Add(frm.dgvData.Columns(i).HeaderText)
            Next

            'Display Items in ListBox
            lsbVariables.DataSource = ColumnNames
            lsbVariables.ClearSelected()

            ' Each combo gets a separate array because controls on one form bound to the same
            ' source share a currency manager, so choosing in one combo would move the others.
            Dim IndicatorVariableNames(0 To ColumnNames.Count - 1) As String
            ColumnNames.CopyTo(IndicatorVariableNames)
            Me.cbIndicatorVariable.DataSource = IndicatorVariableNames
            ' Binding selects the first item automatically; clearing both the index and the text
            ' makes the user choose explicitly, which the OK checks rely on.
            Me.cbIndicatorVariable.SelectedIndex = -1
            Me.cbIndicatorVariable.Text = ""

            Dim LocalErrors1Names(0 To ColumnNames.Count - 1) As String
            ColumnNames.CopyTo(LocalErrors1Names)
            Me.cbLocalErrors1.DataSource = LocalErrors1Names
            Me.cbLocalErrors1.SelectedIndex = -1
            Me.cbLocalErrors1.Text = ""


            Dim LocalErrors2Names(0 To ColumnNames.Count - 1) As String
            ColumnNames.CopyTo(LocalErrors2Names)
            Me.cbLocalErrors2.DataSource = LocalErrors2Names
            Me.cbLocalErrors2.SelectedIndex = -1
            Me.cbLocalErrors2.Text = ""


        Catch ex As Exception
            Call CreateCrashFile(ex, True, "", MsgBoxStyle.Exclamation)
            ' Marks the dialog as cancelled so the caller does not go on with a half-filled form.
            MyBase.DialogResult = Windows.Forms.DialogResult.Cancel
        End Try
    End Sub

#End Region

#Region "OK"

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click

        ' Checks stop at the first failure, and None cancels the close that the OK click would
        ' otherwise cause.
        If cbIndicatorVariable.SelectedIndex = -1 OrElse cbIndicatorVariable.Text = "" Then
            MsgBox(strLanguage_PartialComparisonDialog(12), MsgBoxStyle.Exclamation)
            MyBase.DialogResult = Windows.Forms.DialogResult.None
        ElseIf cbLocalErrors1.SelectedIndex = -1 OrElse cbLocalErrors1.Text = "" Then
            MsgBox(strLanguage_PartialComparisonDialog(11), MsgBoxStyle.Exclamation)
            MyBase.DialogResult = Windows.Forms.DialogResult.None
        ElseIf cbLocalErrors2.SelectedIndex = -1 OrElse cbLocalErrors2.Text = "" Then
            MsgBox(strLanguage_PartialComparisonDialog(14), MsgBoxStyle.Exclamation)
            MyBase.DialogResult = Windows.Forms.DialogResult.None
        ElseIf cbIndicatorVariable.SelectedIndex = cbLocalErrors1.SelectedIndex OrElse cbIndicatorVariable.SelectedIndex = cbLocalErrors2.SelectedIndex Then
            MsgBox(strLanguage_PartialComparisonDialog(10), MsgBoxStyle.Exclamation)
            MyBase.DialogResult = Windows.Forms.DialogResult.None
        ElseIf cbLocalErrors1.SelectedIndex = cbLocalErrors2.SelectedIndex Then
            MsgBox(strLanguage_PartialComparisonDialog(17), MsgBoxStyle.Exclamation)
            MyBase.DialogResult = Windows.Forms.DialogResult.None
        ElseIf txtPercentileValue.Text = "" Then
            MsgBox(strLanguage_PartialComparisonDialog(13), MsgBoxStyle.Exclamation)
            MyBase.DialogResult = Windows.Forms.DialogResult.None
        ElseIf txtReplicates.Text = "" Then
            MsgBox(strLanguage_PartialComparisonDialog(9), MsgBoxStyle.Exclamation)
            MyBase.DialogResult = Windows.Forms.DialogResult.None
        Else

            ' Reads the three chosen columns by index, so the numeric tests run on the data table
            ' rather than on the grid display.
            Dim IndicatorVariable As String() = GetColumnAsStringArray(frm.dtVariables, cbIndicatorVariable.SelectedIndex, Nothing, False, True)
            Dim LocalError1 As String() = GetColumnAsStringArray(frm.dtVariables, cbLocalErrors1.SelectedIndex, Nothing, False, True)
            Dim LocalError2 As String() = GetColumnAsStringArray(frm.dtVariables, cbLocalErrors2.SelectedIndex, Nothing, False, True)

            ' The nested tests report the first non-numeric column in the order indicator, local
            ' errors 1, local errors 2.
            If isNumericArray(IndicatorVariable) = True Then
                If isNumericArray(LocalError1) = True Then
                    If isNumericArray(LocalError2) = True Then
                        MyBase.DialogResult = Windows.Forms.DialogResult.OK
                    Else
                        MsgBox(strLanguage_PartialComparisonDialog(19), MsgBoxStyle.Exclamation)
                        MyBase.DialogResult = Windows.Forms.DialogResult.None
                    End If
                Else
                    MsgBox(strLanguage_PartialComparisonDialog(7), MsgBoxStyle.Exclamation)
                    MyBase.DialogResult = Windows.Forms.DialogResult.None
                End If
            Else
                MsgBox(strLanguage_PartialComparisonDialog(8), MsgBoxStyle.Exclamation)
                MyBase.DialogResult = Windows.Forms.DialogResult.None
            End If
        End If

    End Sub
#End Region

#Region "TextBox ClickEnter"

    Private Sub txtPercentileValue_Enter_MouseClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPercentileValue.MouseClick, txtPercentileValue.Enter

        ' The text box is written only when TypeBox returns True, so a declined prompt keeps the
        ' previous text; 0.01 and 0.99 are passed as the percentile bounds.
        Dim NewValue = MinDecimal

        If TypeBox(strLanguage_PartialComparisonDialog(18), NewValue, "", 0.01, 0.99, 0, 0, True) Then
            txtPercentileValue.Text = NewValue
        End If

    End Sub

    Private Sub txtReplicates_Enter_Click(sender As Object, e As EventArgs) Handles txtReplicates.Enter, txtReplicates.Click
        ' CInt on a Decimal uses banker's rounding, so 100.5 becomes 100 and 101.5 becomes 102.
        Dim NewValue As Decimal = -1
        If TypeBox(strLanguage_PartialComparisonDialog(15), NewValue, "", 99, 99999, 0, 0, True) Then
            txtReplicates.Text = CInt(NewValue).ToString
        End If
    End Sub

#End Region

End Class
