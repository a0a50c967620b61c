' Runs the permutation form's menus, its export commands and its reaction to window resizing. Text
' changes in rtbWorkspace and rtbOutput drive which export and analysis menu items are enabled, so
' filling or clearing those boxes (for example after an import) changes what the user can click.
' Every export shares the single sfdExport dialog, resetting its name, folder, extension and
' filter before each use. The resize handlers share ResizeBeginOrEndInProgress and LastWindowState
' so that a drag-resize and a window-state change do not both reskin the form. The four menu hover
' pairs share the MenuMouseLeft and MenuColors arrays, one slot per top-level menu.
Option Explicit On

Imports System.IO
Imports System.Text

Partial Public Class frmPermutation
    Inherits System.Windows.Forms.Form

    Private Sub tstxtColumnRen_KeyUp_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles tstxtColumnRen.KeyUp, tstxtColumnRen.KeyDown

        ' Under Mono this text box, inside a context menu, raises KeyDown but no KeyUp, so both are
        ' handled; the first Enter renames and empties the text, and a second does nothing.
        ' Only Enter commits a rename. Empty text or no chosen column (index -1) leaves everything
        ' unchanged.
        If e.KeyCode = Keys.Enter Then
            If Not tstxtColumnRen.Text = "" Then
                If CurrentColumnIndex >= 0 Then
                    ' The column gets the value returned by
                    ' CheckForDuplicateColumnNameOnDatatable, not the raw typed text.
                    Dim strNewColumnName As String = CheckForDuplicateColumnNameOnDatatable(dtVariables, tstxtColumnRen.Text, 1)

                    ' The grid is unbound before the rename and rebound after it, so it
                    ' regenerates its columns from the renamed table.
                    dgvData.DataSource = Nothing
                    dtVariables.Columns(CurrentColumnIndex).ColumnName = strNewColumnName
                    ' FullColumnSelect cannot be set while any grid column has automatic sorting.
                    ' So the grid is rebound in CellSelect, every regenerated column is made
                    ' NotSortable, and only then is FullColumnSelect restored. Changing this order
                    ' would fail on rebinding.
                    dgvData.SelectionMode = DataGridViewSelectionMode.CellSelect
                    dgvData.DataSource = dtVariables

                    For iCountColumns As Integer = 0 To dgvData.ColumnCount - 1
                        dgvData.Columns(iCountColumns).SortMode = DataGridViewColumnSortMode.NotSortable
                    Next

                    dgvData.SelectionMode = DataGridViewSelectionMode.FullColumnSelect

                    ' Emptying the text and resetting CurrentColumnIndex to -1 make both guards
                    ' above fail on the next Enter. Detaching the context menu means a column has
                    ' to be chosen again before another rename.
                    tstxtColumnRen.Text = ""
                    cmsColumnRen.Close()
                    dgvData.ContextMenuStrip = Nothing
                    CurrentColumnIndex = -1
                End If
            End If
        End If

    End Sub

    Private Sub mniExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mniExit.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' When no permutation is running, the form closes through CloseForm. While a run is active,
    ''' the first click asks bwPermutation to cancel. Further clicks, made while that cancellation
    ''' is still pending, only show a localized message and send no new request.
    ''' </summary>
    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If Not isPermutating Then
            CloseForm(Me, strLanguage_Permutation(28), False, Nothing, Nothing, Nothing, Nothing)
        Else
            If bwPermutation.CancellationPending Then
                MsgBox(strLanguage_Permutation(106), MsgBoxStyle.OkOnly)
            Else
                bwPermutation.CancelAsync()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Only a change of WindowState (maximize, minimize, restore) reskins the form; an ordinary
    ''' drag-resize keeps the same state and is left to ResizeBegin/ResizeEnd. The flag check skips
    ''' Resize events raised while those two handlers are working.
    ''' </summary>
    Private Sub frmPermutation_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Resize
        If Not LastWindowState = Me.WindowState Then
            If Not ResizeBeginOrEndInProgress Then
                LastWindowState = Me.WindowState

                ' The label colours are set after frmSkin, so they override whatever skinning
                ' applied to lblAlpha.
                frmSkin(Me, True, Nothing)

                lblAlpha.ForeColor = Color.Red
                lblAlpha.BackColor = Color.Black


            End If
        End If
    End Sub

    ''' <summary>
    ''' Only a sizable form can be drag-resized. Raising the flag around frmUnSkin makes any Resize
    ''' event fired during unskinning skip its own reskin.
    ''' </summary>
    Private Sub frmPermutation_ResizeBegin(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ResizeBegin
        If Me.FormBorderStyle = Windows.Forms.FormBorderStyle.Sizable Then
            ResizeBeginOrEndInProgress = True

            frmUnSkin(Me)

            ResizeBeginOrEndInProgress = False
            lblAlpha.ForeColor = Color.Red
            lblAlpha.BackColor = Color.Black

        End If
    End Sub

    ''' <summary>
    ''' The skin is reapplied once the drag ends, with False as the second argument where the
    ''' state-change path passes True. The grid's text colour is then reset to the system colour.
    ''' </summary>
    Private Sub frmPermutation_ResizeEnd(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ResizeEnd
        If Me.FormBorderStyle = Windows.Forms.FormBorderStyle.Sizable Then
            ResizeBeginOrEndInProgress = True

            frmSkin(Me, False, Nothing)

            lblAlpha.ForeColor = Color.Red
            lblAlpha.BackColor = Color.Black

            dgvData.ForeColor = SystemColors.ControlText
            ResizeBeginOrEndInProgress = False
        End If
    End Sub

    ''' <summary>
    ''' Menu hover slots: 0 File, 1 Actions, 2 Compute, 3 Graphs. Enter saves the item's current
    ''' colour, then shows it in black. The flag stops a repeated Enter without a Leave from saving
    ''' black over the real colour. Otherwise a saved white would be replaced by black, and Leave
    ''' would "restore" black.
    ''' </summary>
    Private Sub mniFileMenu_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles mniFileMenu.MouseEnter
        If Not MenuMouseLeft(0) Then
            MenuMouseLeft(0) = True
            MenuColors(0) = mniFileMenu.ForeColor
            mniFileMenu.ForeColor = Color.Black
        End If
    End Sub

    ''' <summary>
    ''' The colour is restored only if a matching Enter saved one, so a stray Leave cannot apply an
    ''' unset MenuColors entry.
    ''' </summary>
    Private Sub mniFileMenu_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles mniFileMenu.MouseLeave
        If MenuMouseLeft(0) Then
            MenuMouseLeft(0) = False
            mniFileMenu.ForeColor = MenuColors(0)
        End If
    End Sub

    Private Sub mniActionsMenu_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles mniActionsMenu.MouseEnter
        If Not MenuMouseLeft(1) Then
            MenuMouseLeft(1) = True
            MenuColors(1) = mniActionsMenu.ForeColor
            mniActionsMenu.ForeColor = Color.Black
        End If
    End Sub

    Private Sub mniActionsMenu_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles mniActionsMenu.MouseLeave
        If MenuMouseLeft(1) Then
            MenuMouseLeft(1) = False
            mniActionsMenu.ForeColor = MenuColors(1)
        End If
    End Sub

    Private Sub mniComputeMenu_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles mniComputeMenu.MouseEnter
        If Not MenuMouseLeft(2) Then
            MenuMouseLeft(2) = True
            MenuColors(2) = mniComputeMenu.ForeColor
            mniComputeMenu.ForeColor = Color.Black
        End If
    End Sub

    Private Sub mniComputeMenu_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles mniComputeMenu.MouseLeave
        If MenuMouseLeft(2) Then
            MenuMouseLeft(2) = False
            mniComputeMenu.ForeColor = MenuColors(2)
        End If
    End Sub

    Private Sub mniGraphsMenu_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles mniGraphsMenu.MouseEnter
        If Not MenuMouseLeft(3) Then
            MenuMouseLeft(3) = True
            MenuColors(3) = mniGraphsMenu.ForeColor
            mniGraphsMenu.ForeColor = Color.Black
        End If
    End Sub

    Private Sub mniGraphsMenu_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles mniGraphsMenu.MouseLeave
        If MenuMouseLeft(3) Then
            MenuMouseLeft(3) = False
            mniGraphsMenu.ForeColor = MenuColors(3)
        End If
    End Sub

#Region "Status"


    ''' <summary>
    ''' Enable controls when user puts data in the grid
    ''' </summary>
    Private Sub ControlsTwoDatasetsStatusNormal()
        ' Enables the four analysis items and changes no export items.
        mniPermutationDistribution.Enabled = True

        mniAOCRECCurve.Enabled = True
        mniRecCurve.Enabled = True
        mniRecReplicates.Enabled = True
    End Sub

    ''' <summary>
    ''' Enable controls when user processes more than one dataset
    ''' </summary>
    Private Sub ControlsManyDatasetsStatusNormal()

        ' Enables only the two curve items; mniPermutationDistribution and mniRecReplicates keep
        ' whatever state they had.
        mniAOCRECCurve.Enabled = True
        mniRecCurve.Enabled = True

    End Sub

    ''' <summary>
    ''' Disable all extraction controls
    ''' </summary>
    Private Sub ControlsStatusDisableAll()
        ' Besides the workspace, everything and output export items, this also turns off the four
        ' analysis items. Clearing the workspace therefore disables them too. mniExportOutput
        ' itself is not changed here.
        mniEWorkspaceWindow.Enabled = False

        mniExportEverything.Enabled = False
        mniEEverythingRTF.Enabled = False
        mniEEverythingTXT.Enabled = False

        mniEOutputRTF.Enabled = False
        mniEOutputTXT.Enabled = False

        mniEWorkspaceRTF.Enabled = False
        mniEWorkspaceTXT.Enabled = False

        mniPermutationDistribution.Enabled = False
        mniAOCRECCurve.Enabled = False
        mniRecCurve.Enabled = False
        mniRecReplicates.Enabled = False
    End Sub

    ''' <summary>
    ''' Enable Everything extraction controls
    ''' </summary>
    Private Sub ControlsWorkspaceFilled()
        ' Re-enables only the workspace and everything export items. The analysis items come back
        ' only through the ...StatusNormal methods.
        mniEWorkspaceWindow.Enabled = True

        mniExportEverything.Enabled = True
        mniEEverythingRTF.Enabled = True
        mniEEverythingTXT.Enabled = True

        mniEWorkspaceRTF.Enabled = True
        mniEWorkspaceTXT.Enabled = True
    End Sub

    ''' <summary>
    ''' Enable Output extraction controls
    ''' </summary>
    Public Sub ControlsOutputFilled()
        ' Unlike the other status methods this one is Public, so code outside the form can enable
        ' the output exports.
        mniExportOutput.Enabled = True
        mniEOutputTXT.Enabled = True
        mniEOutputRTF.Enabled = True
    End Sub

    ''' <summary>
    ''' Locks the menu and dataset group and shows an indeterminate marquee bar. ReEnableForm
    ''' reverses the lock and hides the bar but leaves its style as Marquee.
    ''' </summary>
    Private Sub DisableFormTemporarily()
        mnuPermutation.Enabled = False
        gbDataSet.Enabled = False
        pbPermutation.Style = ProgressBarStyle.Marquee
        pbPermutation.Visible = True
        lblPBPermuationText.Visible = True
    End Sub

    Private Sub ReEnableForm()
        mnuPermutation.Enabled = True
        gbDataSet.Enabled = True
        pbPermutation.Visible = False
        lblPBPermuationText.Visible = False
    End Sub


    ''' <summary>
    ''' Enable or disable everything controls depending on the state of the Everything textbox
    ''' </summary>
    Private Sub rtbWorkSpace_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rtbWorkspace.TextChanged
        ' A non-empty workspace enables only its own and the everything exports. An empty one runs
        ' the full disable, which also affects the output and analysis items.
        If Not rtbWorkspace.Text = "" Then
            ControlsWorkspaceFilled()
        Else
            ControlsStatusDisableAll()
        End If

    End Sub

    ''' <summary>
    ''' Enable or disable Output controls depending on the state of the Output textbox
    ''' </summary>
    Private Sub rtbOutput_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rtbOutput.TextChanged
        ' On empty output only the parent mniExportOutput is disabled. The TXT and RTF sub-items
        ' keep their state but cannot be reached through a disabled parent.
        If Not rtbOutput.Text = "" Then
            ControlsOutputFilled()
        Else
            mniExportOutput.Enabled = False
        End If
    End Sub


#End Region

    Private Sub mniDatasetToText_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mniDatasetToText.Click
        Try
            sfdExport.FileName = ""
            sfdExport.InitialDirectory = strDataDir
            sfdExport.DefaultExt = ".txt"
            ' The default name uses unpadded numbers. Month 3 at hour 9, minute 5 gives "3", "9"
            ' and "5", not "03", "09" and "05".
            sfdExport.FileName = "Dataset " & Today.Year & "." & Today.Month & "." & Today.Day & " " & My.Computer.Clock.LocalTime.Hour & "." & My.Computer.Clock.LocalTime.Minute
            sfdExport.Filter = "Text Files|*.txt|All Files|*.*" 'Filter

            If sfdExport.ShowDialog() = Windows.Forms.DialogResult.OK Then
                ' Tab is the delimiter, so the .txt export and the .RecC export below write the
                ' same layout and differ only in extension and filter.
                Save_Datatable_To_csv(sfdExport.FileName, dtVariables, True, "", True, ControlChars.Tab, True)
            End If

        Catch ex As Exception
            ' Any exception from the dialog or the save goes to CreateCrashFile instead of
            ' escaping the click handler.
            CreateCrashFile(ex, True, "", MsgBoxStyle.Exclamation)
        End Try

    End Sub

    Private Sub mniDatasetToRecC_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mniDatasetToRecC.Click
        Try
            sfdExport.FileName = ""
            sfdExport.InitialDirectory = strDataDir
            sfdExport.DefaultExt = ".RecC"
            sfdExport.FileName = "Dataset " & Today.Year & "." & Today.Month & "." & Today.Day & " " & My.Computer.Clock.LocalTime.Hour & "." & My.Computer.Clock.LocalTime.Minute
            sfdExport.Filter = "Program's Files|*.RecC|All Files|*.*" 'Filter

            If sfdExport.ShowDialog() = Windows.Forms.DialogResult.OK Then
                Save_Datatable_To_csv(sfdExport.FileName, dtVariables, True, "", True, ControlChars.Tab, True)
            End If

        Catch ex As Exception
            CreateCrashFile(ex, True, "", MsgBoxStyle.Exclamation)
        End Try

    End Sub

    Private Sub mniDatasetToCSV_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mniDatasetToCSV.Click
        Try
            sfdExport.FileName = ""
            sfdExport.InitialDirectory = strDataDir
            sfdExport.DefaultExt = ".csv"
            sfdExport.FileName = "Dataset " & Today.Year & "." & Today.Month & "." & Today.Day & " " & My.Computer.Clock.LocalTime.Hour & "." & My.Computer.Clock.LocalTime.Minute
            sfdExport.Filter = "Comma-Separated Values Files|*.csv|All Files|*.*" 'Filter

            If sfdExport.ShowDialog() = Windows.Forms.DialogResult.OK Then
                ' Same call as the other dataset exports, except the delimiter is a comma.
                Save_Datatable_To_csv(sfdExport.FileName, dtVariables, True, "", True, ","c, True)
            End If

        Catch ex As Exception
            CreateCrashFile(ex, True, "", MsgBoxStyle.Exclamation)
        End Try

    End Sub


#Region "Export"

    Private Sub mniEOutputRTF_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mniEOutputRTF.Click
        sfdExport.FileName = ""
        sfdExport.InitialDirectory = strSaveDir
        sfdExport.DefaultExt = ".rtf"
        ' The default file name starts with what RemMniHotLetter returns for the menu item,
        ' followed by the same unpadded date and time stamp.
        sfdExport.FileName = RemMniHotLetter(mniExportOutput) & " " & Today.Year & "." & Today.Month & "." & Today.Day & " " & My.Computer.Clock.LocalTime.Hour & "." & My.Computer.Clock.LocalTime.Minute
        sfdExport.Filter = "Ritch Text Format|*.rtf|All Files|*.*" 'Filter

        If sfdExport.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' RichTextBox.SaveFile with only a path writes RTF, keeping the output's formatting.
            rtbOutput.SaveFile(sfdExport.FileName)
            ' The confirmation is built from two localized fragments around the item text,
            ' followed by the saved path.
            MsgBox(strLanguage_Permutation(80) & RemMniHotLetter(mniExportOutput) & strLanguage_Permutation(81) & sfdExport.FileName)
        End If
    End Sub

    Private Sub mniEOutputTXT_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mniEOutputTXT.Click
        sfdExport.FileName = ""
        sfdExport.InitialDirectory = strSaveDir
        sfdExport.DefaultExt = ".txt"
        sfdExport.FileName = RemMniHotLetter(mniExportOutput) & " " & Today.Year & "." & Today.Month & "." & Today.Day & " " & My.Computer.Clock.LocalTime.Hour & "." & My.Computer.Clock.LocalTime.Minute
        sfdExport.Filter = "Text Files|*.txt|All Files|*.*" 'Filter

        If sfdExport.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' Only the plain Text is written, so formatting is lost; Encoding.Default is the
            ' system's default code page on .NET Framework.
            WriteText(sfdExport.FileName, rtbOutput.Text, System.Text.Encoding.Default, "Write", False, 1, False, 1)
            MsgBox(strLanguage_Permutation(80) & RemMniHotLetter(mniExportOutput) & strLanguage_Permutation(81) & sfdExport.FileName)
        End If
    End Sub

    Private Sub mniEWorkspaceTXT_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mniEWorkspaceTXT.Click
        sfdExport.FileName = ""
        sfdExport.InitialDirectory = strSaveDir
        sfdExport.DefaultExt = ".txt"
        sfdExport.FileName = RemMniHotLetter(mniEWorkspaceWindow) & " " & Today.Year & "." & Today.Month & "." & Today.Day & " " & My.Computer.Clock.LocalTime.Hour & "." & My.Computer.Clock.LocalTime.Minute
        sfdExport.Filter = "Text Files|*.txt|All Files|*.*" 'Filter

        If sfdExport.ShowDialog() = Windows.Forms.DialogResult.OK Then
            WriteText(sfdExport.FileName, rtbWorkspace.Text, System.Text.Encoding.Default, "Write", False, 1, False, 1)
            MsgBox(strLanguage_Permutation(80) & RemMniHotLetter(mniEWorkspaceWindow) & strLanguage_Permutation(81) & sfdExport.FileName)
        End If
    End Sub

    Private Sub mniEWorkspaceRTF_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mniEWorkspaceRTF.Click
        sfdExport.FileName = ""
        sfdExport.InitialDirectory = strSaveDir
        sfdExport.DefaultExt = ".rtf"
        sfdExport.FileName = RemMniHotLetter(mniEWorkspaceWindow) & " " & Today.Year & "." & Today.Month & "." & Today.Day & " " & My.Computer.Clock.LocalTime.Hour & "." & My.Computer.Clock.LocalTime.Minute
        sfdExport.Filter = "Rich Text Format|*.rtf|All Files|*.*" 'Filter

        If sfdExport.ShowDialog() = Windows.Forms.DialogResult.OK Then
            rtbWorkspace.SaveFile(sfdExport.FileName)
            MsgBox(strLanguage_Permutation(80) & RemMniHotLetter(mniEWorkspaceWindow) & strLanguage_Permutation(81) & sfdExport.FileName)
        End If
    End Sub


    Private Sub mniEEverythingTXT_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mniEEverythingTXT.Click
        sfdExport.FileName = ""
        sfdExport.InitialDirectory = strSaveDir
        sfdExport.DefaultExt = ".txt"
        sfdExport.FileName = RemMniHotLetter(mniExportEverything) & " " & Today.Year & "." & Today.Month & "." & Today.Day & " " & My.Computer.Clock.LocalTime.Hour & "." & My.Computer.Clock.LocalTime.Minute
        sfdExport.Filter = "Text Files|*.txt|All Files|*.*" 'Filter

        If sfdExport.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' Output, txtIndices and workspace are joined with a blank line between each pair. The
            ' RTF version below has no txtIndices text.
            WriteText(sfdExport.FileName, rtbOutput.Text & ControlChars.NewLine & ControlChars.NewLine & txtIndices.Text & ControlChars.NewLine & ControlChars.NewLine & rtbWorkspace.Text, System.Text.Encoding.Default, "Write", False, 1, False, 1)
            MsgBox(strLanguage_Permutation(80) & RemMniHotLetter(mniExportEverything) & strLanguage_Permutation(81) & sfdExport.FileName)
        End If
    End Sub


    Private Sub mniEEverythingRTF_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mniEEverythingRTF.Click
        Dim rtf As RichTextBox
        Dim rtfSeparator As RichTextBox

        sfdExport.FileName = ""
        sfdExport.InitialDirectory = strSaveDir
        sfdExport.DefaultExt = ".rtf"
        sfdExport.FileName = RemMniHotLetter(mniExportEverything) & " " & Today.Year & "." & Today.Month & "." & Today.Day & " " & My.Computer.Clock.LocalTime.Hour & "." & My.Computer.Clock.LocalTime.Minute
        sfdExport.Filter = "Rich Text Format|*.rtf|All Files|*.*" 'Filter

        If sfdExport.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' Two off-screen RichTextBoxes build the combined document, so the visible boxes are
            ' never changed.
            rtf = New RichTextBox
            rtfSeparator = New RichTextBox

            ' Putting the line breaks in a RichTextBox and reading back its Rtf gives them as RTF
            ' that can be inserted between the two documents.
            rtfSeparator.Text = ControlChars.NewLine & ControlChars.NewLine
            rtf.Rtf = rtbOutput.Rtf
            ' Selecting zero characters at TextLength places the caret at the end, so each
            ' SelectedRtf assignment appends instead of replacing. The separator and then the
            ' workspace are added this way, each keeping its own formatting.
            rtf.Select(rtf.TextLength, 0)
            rtf.SelectedRtf = rtfSeparator.Rtf
            rtf.Select(rtf.TextLength, 0)
            rtf.SelectedRtf = rtbWorkspace.Rtf

            rtf.SaveFile(sfdExport.FileName)
            ' Both temporary boxes are disposed once the file is written.
            rtf.Dispose() : rtfSeparator.Dispose()
            MsgBox(strLanguage_Permutation(80) & RemMniHotLetter(mniExportEverything) & strLanguage_Permutation(81) & sfdExport.FileName)
        End If
    End Sub

#End Region

#Region "DatasetMenu"

    Private Sub mniNewDataset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mniNewDataset.Click
        Dim frmNewDS As New frmNewDataset

        ' The new-dataset dialog is given this form before being shown modally; this handler waits
        ' until the dialog closes.
        frmNewDS.PermutationForm = Me
        frmNewDS.ShowDialog()
    End Sub


    Private Sub mniImportDataset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mniImportDataset.Click
        ' On a successful import the old output is cleared. Through rtbOutput_TextChanged this
        ' also disables mniExportOutput.
        If Importation_Wizard_To_DGV("", dgvData, "All Files|*.*|RecC Data File|*.RecC;*.txt|Comma Separated Values|*.csv|Excel < 2007|*.xls|Excel >= 2007|*.xlsx") = True Then
            rtbOutput.Text = ""
        End If
    End Sub

#End Region

#Region "MiscButtons"

    Private Sub btnImport_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Runs the same import wizard, with the same filter list, as the Import Dataset menu item.
        If Importation_Wizard_To_DGV("", dgvData, "All Files|*.*|RecC Data File|*.RecC;*.txt|Comma Separated Values|*.csv|Excel < 2007|*.xls|Excel >= 2007|*.xlsx") = True Then
            rtbOutput.Text = ""
        End If
    End Sub

#End Region


End Class
