' Sets up the permutation form and handles its analysis menu commands. On load it applies language
' and skin, starts R, and reads settings entries 46 to 59 into shared fields. It then loads two R
' function scripts, binds dtVariables to dgvData and imports any files named on the command line.
' Each analysis menu handler needs at least one column and more than one grid row before it opens
' its dialog. The mean-model comparison runs on the UI thread and sets PermutationState to 1,
' which the two graph commands require, while the prediction-model test runs fncPermutation on
' bwPermutation.
Option Explicit On
Imports Microsoft.WindowsAPICodePack

Partial Public Class frmPermutation
    Inherits System.Windows.Forms.Form

#Region "Initialization"

    ''' <summary>
    ''' Every failure during start-up lands in the single Catch and goes to CreateCrashFile, so a
    ''' bad settings entry stops the rest of the load there.
    ''' </summary>
    Private Sub frmPermutation_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            'Change language before doing anything
            Permutation_Language(Me)
            frmSkin(Me, True, Nothing)

            ' When R cannot be initialised the form shows a message and closes instead of loading
            ' settings or data.
            If RDotNet_Initialization() Then
                Clear_Aux_Files()
                dgvData.ForeColor = SystemColors.ControlText

                ' Each settings entry holds its key followed by the value, so Substring at the
                ' key's length keeps only the value. For example, "048SignificanceLevel=0.05"
                ' becomes "0.05". The entry at each index must begin with a key of exactly that
                ' length. A shorter string throws, and a different key gives a wrong value.
                strDataDir = doProperPathName(doResolveWildNames(strSettings(46).Substring("046InitialDataPath=".Length), False))
                strSaveDir = doProperPathName(doResolveWildNames(strSettings(47).Substring("047InitialSavePath=".Length), False))
                ' CDbl parses with the current culture, so the stored decimal separator must match
                ' the running locale.
                SignificanceLvl = CDbl(strSettings(48).Substring("048SignificanceLevel=".Length))
                strDecimalSeparator = strSettings(49).Substring("049DecimalSeparator=".Length)
                ShowWorkSpaceColoured = CBool(strSettings(50).Substring("050ShowWorkSpaceColoured=".Length))
                showOutputColoured = CBool(strSettings(51).Substring("051ShowOutputColoured=".Length))
                ' An empty value or "default", in any case, leaves the colour field as it is. Any
                ' other value is parsed as a 32-bit ARGB integer, so "-65536" (0xFFFF0000) gives
                ' opaque red.
                If strSettings(52).Substring("052SignificanceLevelColour=".Length) <> "" AndAlso strSettings(52).Substring("052SignificanceLevelColour=".Length).ToLower <> "default" Then SignificanceLvlClr = Color.FromArgb(CInt(strSettings(52).Substring("052SignificanceLevelColour=".Length)))
                If strSettings(53).Substring("053OuputMainVariablesColours=".Length) <> "" AndAlso strSettings(53).Substring("053OuputMainVariablesColours=".Length).ToLower <> "default" Then OutputMainVariablesColours = Color.FromArgb(CInt(strSettings(53).Substring("053OuputMainVariablesColours=".Length)))
                If strSettings(54).Substring("054MeanColour=".Length) <> "" AndAlso strSettings(54).Substring("054MeanColour=".Length).ToLower <> "default" Then MeanColour = Color.FromArgb(CInt(strSettings(54).Substring("054MeanColour=".Length)))
                If strSettings(55).Substring("055MedianColour=".Length) <> "" AndAlso strSettings(55).Substring("055MedianColour=".Length).ToLower <> "default" Then MedianColour = Color.FromArgb(CInt(strSettings(55).Substring("055MedianColour=".Length)))
                If strSettings(56).Substring("056DatasetHeadersColours=".Length) <> "" AndAlso strSettings(56).Substring("056DatasetHeadersColours=".Length).ToLower <> "default" Then DatasetHeadersColours = Color.FromArgb(CInt(strSettings(56).Substring("056DatasetHeadersColours=".Length)))
                If strSettings(57).Substring("057WorkSpaceMainVariablesColours=".Length) <> "" AndAlso strSettings(57).Substring("057WorkSpaceMainVariablesColours=".Length).ToLower <> "default" Then WorkSpaceMainVariablesColours = Color.FromArgb(CInt(strSettings(57).Substring("057WorkSpaceMainVariablesColours=".Length)))
                ' CBool accepts "True" or "False" here, and any other text throws into the Catch.
                CheckForTooMuchWSText = CBool(strSettings(58).Substring("058CheckForTooMuchWSText=".Length))
                ShowWorkSpaceText = CBool(strSettings(59).Substring("059ShowWorkSpaceText=".Length))
                ' The import dialog opens in the data directory resolved above.
                ofdImport.InitialDirectory = strDataDir

                ' Loads the two REC-curve R function files from the strFunctions folder, which the
                ' later R graph calls rely on.
                RSource({strFunctions & "[Function] REC Curve.txt", strFunctions & "[Function] REC Curve for AOC.txt"}, 2, Nothing, False)

                'Add a DataTable in dgvData as datasource
                dgvData.DataSource = dtVariables

                'First of all, check Sub Main(String())
                If Args.Length > 1 Then
                    ' Args(0) is skipped and the loop starts at 1. Paths that do not resolve to an
                    ' existing file are passed over without a message.
                    Dim i As Integer
                    Dim FilePath As String
                    For i = 1 To Args.Length - 1
                        FilePath = doProperFileName(doResolveWildNames(Args(i), False))

                        ' Each existing file goes through the import wizard into dgvData, with
                        ' this filter list offered as the file types.
                        If IO.File.Exists(FilePath) Then Importation_Wizard_To_DGV(FilePath, dgvData, "All Files|*.*|RecC Data File|*.RecC;*.txt|Comma Separated Values|*.csv|Excel < 2007|*.xls|Excel >= 2007|*.xlsx")
                    Next
                End If

                ' The worker's setters ask these hidden controls whether to marshal. Under Mono a
                ' control without a handle answers False, so their handles are made here.
                For Each ProgressControl As Control In {lblPBPermutation, pbPermutation, lblPBPermuationText, lblPBOverallText, lblPBOverall, pbOverall}
                    ' Reading Handle is what forces the control's window handle to be created, and
                    ' the local variable is not used after that.
                    Dim ProgressHandle As IntPtr = ProgressControl.Handle
                Next

                ' Keeps the window state at start-up in LastWindowState.
                LastWindowState = Me.WindowState

                lblAlpha.ForeColor = Color.Red
                lblAlpha.BackColor = Color.Black
            Else
                MsgBox(strModLanguage(54), MsgBoxStyle.Critical)
                ' CloseWhatSoEver is set before Close() so it is already true when the closing
                ' events run.
                CloseWhatSoEver = True
                Me.Close()
            End If
        Catch ex As Exception
            ' The Boolean and empty-string arguments are passed through unchanged to
            ' CreateCrashFile.
            CreateCrashFile(ex, True, "", MsgBoxStyle.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' One handler serves both adding and removing columns, so the five export items are enabled
    ''' exactly when the grid has at least one column.
    ''' </summary>
    Private Sub dgvData_ColumnAdded_ColumnRemoved(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewColumnEventArgs) Handles dgvData.ColumnRemoved, dgvData.ColumnAdded
        If dgvData.ColumnCount > 0 Then
            mniExportDataset.Enabled = True
            mniExportData.Enabled = True
            mniDatasetToCSV.Enabled = True
            mniDatasetToRecC.Enabled = True
            mniDatasetToText.Enabled = True
        Else
            mniExportDataset.Enabled = False
            mniExportData.Enabled = False
            mniDatasetToCSV.Enabled = False
            mniDatasetToRecC.Enabled = False
            mniDatasetToText.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Each tick flashes the window once until FlashWindowCurrentcount reaches MaxFlashWindowCount.
    ''' The next tick then resets the count to 0 and disables the timer. With a maximum of 3, ticks
    ''' one to three flash and tick four stops. On unsupported platforms the ticks do nothing and
    ''' the timer stays enabled.
    ''' </summary>
    Private Sub tmrFlashWindowTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrFlashWindowTimer.Tick
        If Taskbar.TaskbarManager.IsPlatformSupported Then
            If FlashWindowCurrentcount < MaxFlashWindowCount Then
                FlashWindowCurrentcount += 1
                FlashWindow(Me.Handle, True)
            Else
                FlashWindowCurrentcount = 0
                tmrFlashWindowTimer.Enabled = False
            End If
        End If
    End Sub
#End Region

#Region "mniMeanModel_Click"
    ''' <summary>
    ''' The dialog receives the grid and dtVariables directly and does the mean-model work itself.
    ''' This handler only sets the title and the default column selection.
    ''' </summary>
    Private Sub mniMeanModel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mniMeanModel.Click
        If dgvData.ColumnCount > 0 AndAlso dgvData.RowCount > 1 Then
            Dim dlg As New frmMeanModelDialog
            With dlg
                .Text = RemMniHotLetter(mniMeanModel)
                .dgv = dgvData
                .dtVariables = dtVariables
                ' Columns currently selected in the grid become the dialog's default selection, by
                ' column index.
                If dgvData.SelectedColumns.Count > 0 Then
                    For i As Integer = 0 To dgvData.SelectedColumns.Count - 1
                        .IndexesToBeSelectedByDefault.Add(dgvData.SelectedColumns(i).Index)
                    Next
                End If
                ShowDialogForm(dlg, Nothing, -1, -1)
            End With
        Else
            MsgBox(strLanguage_Permutation(8), MsgBoxStyle.Exclamation)
        End If
    End Sub
#End Region

#Region "mniLocalErrors_Click"
    ''' <summary>
    ''' The local-errors dialog gets the whole form through frm rather than separate grid and table
    ''' references.
    ''' </summary>
    Private Sub mniLocalErrors_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mniLocalErrors.Click
        If dgvData.ColumnCount > 0 AndAlso dgvData.RowCount > 1 Then
            Dim dlg As New frmLocalErrorsDialog
            With dlg
                .frm = Me
                If dgvData.SelectedColumns.Count > 0 Then
                    For i As Integer = 0 To dgvData.SelectedColumns.Count - 1
                        .IndexesToBeSelectedByDefault.Add(dgvData.SelectedColumns(i).Index)
                    Next
                End If
                ShowDialogForm(dlg, Nothing, -1, -1)
            End With
        Else
            MsgBox(strLanguage_Permutation(90), MsgBoxStyle.Exclamation)
        End If
    End Sub
#End Region

#Region "mniGlobalErrors_Click"
    ''' <summary>
    ''' For each column index chosen in the dialog, writes a mean line and a median line, each
    ''' labelled with the column's name in dtVariables.
    ''' </summary>
    Private Sub mniGlobalErrors_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mniGlobalErrors.Click
        Dim i As Integer

        If dgvData.ColumnCount > 0 AndAlso dgvData.RowCount > 1 Then
            With New frmGlobalErrorsDialog
                .Text = RemMniHotLetter(mniGlobalErrors)
                .dtVariables = dtVariables
                If dgvData.SelectedColumns.Count > 0 Then
                    For i = 0 To dgvData.SelectedColumns.Count - 1
                        .IndexesToBeSelectedByDefault.Add(dgvData.SelectedColumns(i).Index)
                    Next
                End If
                If .ShowDialog() = DialogResult.OK Then
                    Dim Output As New Text.StringBuilder
                    Output.AppendLine(strLanguage_Permutation(206))
                    Output.AppendLine()
                    For Each index As Integer In .lstSelectedColumnIndexes
                        ' GetColumnAsDoubleArray is called once for the mean and again for the
                        ' median, so each column is converted twice.
                        Output.AppendLine(strLanguage_Permutation(202).Replace("{Model}", dtVariables.Columns(index).ColumnName) & Mean(GetColumnAsDoubleArray(dtVariables, index, Nothing, False, True)))
                        Output.AppendLine(strLanguage_Permutation(203).Replace("{Model}", dtVariables.Columns(index).ColumnName) & Median(GetColumnAsDoubleArray(dtVariables, index, Nothing, False, True)))
                        Output.AppendLine()
                    Next

                    ' The output box is cleared before the new text is assigned.
                    rtbOutput.Text = "" : rtbOutput.Text = Output.ToString()
                End If
                ' Called after the If block, with whatever lstSelectedColumnIndexes holds when the
                ' dialog closes.
                ColouriseGlobalErrors(.lstSelectedColumnIndexes)
            End With
        Else
            MsgBox(strLanguage_Permutation(117), MsgBoxStyle.Exclamation)
        End If
    End Sub

    ''' <summary>
    ''' Makes the mean and median labels of each selected model bold in the output colour, then the
    ''' heading. The heading is searched with every '*' removed from it.
    ''' </summary>
    Private Sub ColouriseGlobalErrors(ByVal lstSelectedColumnIndexes As List(Of Integer))
        If ShowWorkSpaceColoured Then
            For Each index As Integer In lstSelectedColumnIndexes
                ColouriseRTB(rtbOutput, strLanguage_Permutation(202).Replace("{Model}", dtVariables.Columns(index).ColumnName), FontStyle.Bold, OutputMainVariablesColours, Control.DefaultBackColor, 0, System.Text.RegularExpressions.RegexOptions.None)
                ColouriseRTB(rtbOutput, strLanguage_Permutation(203).Replace("{Model}", dtVariables.Columns(index).ColumnName), FontStyle.Bold, OutputMainVariablesColours, Control.DefaultBackColor, 0, System.Text.RegularExpressions.RegexOptions.None)
            Next
            ColouriseRTB(rtbOutput, strLanguage_Permutation(206).Replace("*", ""), FontStyle.Bold, OutputMainVariablesColours, Control.DefaultBackColor, 0, System.Text.RegularExpressions.RegexOptions.None)
        End If
    End Sub

#End Region

#Region "mniComparisonWithMeanModel_Click"
    ''' <summary>
    ''' Runs the comparison synchronously on the UI thread. PermutationState is -1 while it runs and
    ''' 1 only after the output is written. If anything throws, PermutationState stays -1, so the
    ''' graph commands keep refusing.
    ''' </summary>
    Private Sub mniComparisonWithMeanModel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mniComparisonWithMeanModel.Click
        Try
            If dgvData.ColumnCount > 0 AndAlso dgvData.RowCount > 1 Then
                With New frmMeanModelPermutationDialog
                    .frm = Me
                    .Text = RemMniHotLetter(mniComparisonWithMeanModel)
                    If .ShowDialog() = DialogResult.OK Then
                        PermutationState = -1
                        Dim StartTime As Date = My.Computer.Clock.LocalTime
                        ' The form is disabled here and re-enabled by ReEnableForm below. On an
                        ' exception that point is never reached, so the Catch re-enables the menu
                        ' and the data group box and hides the progress controls itself.
                        DisableFormTemporarily()

                        ' The names come from the grid headers at the combo boxes' selected
                        ' indices. This assumes each combo lists the columns in grid order.
                        MeanModelErrorArrayName = dgvData.Columns(.cbLocalErrorsPredictionModel.SelectedIndex).HeaderText
                        MeanModelPredictionArrayName = dgvData.Columns(.cbLocalErrorsMeanModel.SelectedIndex).HeaderText

                        Dim idxPredictionModel As Integer = .cbLocalErrorsPredictionModel.SelectedIndex
                        Dim idxMeanModel As Integer = .cbLocalErrorsMeanModel.SelectedIndex
                        ' CInt of non-numeric replicate text throws and ends up in the Catch
                        ' below.
                        Dim T_Rep As Integer = CInt(.txtReplicates.Text)
                        Dim ArErPM As Double() = GetColumnAsDoubleArray(dtVariables, idxPredictionModel, Nothing, False, True)
                        Dim ArErMM As Double() = GetColumnAsDoubleArray(dtVariables, idxMeanModel, Nothing, False, True)
                        ' BoxPlot starts empty, is passed to R_Func_ComparisonWithMeanModel, and
                        ' is later written to the workspace box.
                        Dim BoxPlot As Double() = {}

                        ' lstFinalRes is read at indices 0 to 7, so the R function must return at
                        ' least eight values.
                        Dim lstFinalRes As List(Of Double) = R_Func_ComparisonWithMeanModel(ArErPM, ArErMM, T_Rep, BoxPlot)

                        Dim Output As New Text.StringBuilder

                        Output.AppendLine(strLanguage_Permutation(207)) : Output.AppendLine(strLanguage_Permutation(208)) : Output.AppendLine()
                        ' Each statistic is rounded to MaxRoundNum decimals and appended after its
                        ' localised label, with a blank line between entries.
                        Output.AppendLine(strLanguage_Permutation(119).Replace("{ArErrors}", MeanModelErrorArrayName) & Math.Round(lstFinalRes(0), MaxRoundNum)) : Output.AppendLine()
                        Output.AppendLine(strLanguage_Permutation(120).Replace("{ArErrors}", MeanModelErrorArrayName) & Math.Round(lstFinalRes(1), MaxRoundNum)) : Output.AppendLine()
                        Output.AppendLine(strLanguage_Permutation(126) & Math.Round(lstFinalRes(2), MaxRoundNum)) : Output.AppendLine()
                        Output.AppendLine(strLanguage_Permutation(127) & Math.Round(lstFinalRes(3), MaxRoundNum)) : Output.AppendLine()
                        Output.AppendLine(strLanguage_Permutation(209)) : Output.AppendLine()
                        Output.AppendLine(strLanguage_Permutation(128) & Math.Round(lstFinalRes(4), MaxRoundNum)) : Output.AppendLine()
                        Output.AppendLine(strLanguage_Permutation(129) & Math.Round(lstFinalRes(5), MaxRoundNum)) : Output.AppendLine()
                        Output.AppendLine(strLanguage_Permutation(130) & Math.Round(lstFinalRes(6), MaxRoundNum)) : Output.AppendLine()
                        Output.AppendLine(strLanguage_Permutation(131) & Math.Round(lstFinalRes(7), MaxRoundNum)) : Output.AppendLine() : Output.AppendLine()
                        ' Elapsed time is measured from StartTime, taken before the form was
                        ' disabled.
                        Output.AppendLine(GetTimeDifference(StartTime, My.Computer.Clock.LocalTime, "Default"))

                        rtbOutput.Text = "" : rtbOutput.Text = Output.ToString()

                        Dim WS As New Text.StringBuilder
                        WS.AppendLine(strLanguage_Permutation(67)) : WS.AppendLine()
                        ' ArrayBox lays out the BoxPlot values, with a tab as the separator
                        ' argument.
                        WS.AppendLine(ArrayBox(True, BoxPlot, vbTab))

                        rtbWorkspace.Text = "" : rtbWorkspace.Text = WS.ToString()

                        ' PermutationState becomes 1 before ReEnableForm, so the graph commands
                        ' work as soon as the form is usable again.
                        PermutationState = 1
                        ReEnableForm()

                        ' Colouring runs last because it searches text that must already be in
                        ' rtbOutput.
                        ColourisePermutationforComparisonWiththeMeanModel()
                    End If
                End With
            Else
                MsgBox(strLanguage_Permutation(117), MsgBoxStyle.Exclamation)
                Exit Sub
            End If
        Catch ex As Exception
            mnuPermutation.Enabled = True
            gbDataSet.Enabled = True
            pbPermutation.Visible = False
            lblPBPermuationText.Visible = False
            CreateCrashFile(ex, True, "", MsgBoxStyle.Exclamation)
        End Try
    End Sub
#End Region

#Region "mniMeanModelPermutationDistr_Click"
    ''' <summary>
    ''' The distribution graph is drawn only after a successful comparison has set PermutationState
    ''' to 1. Otherwise the message names the comparison command.
    ''' </summary>
    Private Sub mniMeanModelPermutationDistr_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mniMeanModelPermutationDistr.Click
        If PermutationState = 1 Then
            R_Sub_GraphMeanModelPermutationDistribution()
        Else
            MsgBox(strLanguage_Permutation(17).Replace("{PermutationTest}", RemMniHotLetter(mniComparisonWithMeanModel)), MsgBoxStyle.Exclamation)
            Exit Sub
        End If
    End Sub
#End Region

#Region "mniMeanModelRECCurves_Click"
    ''' <summary>
    ''' AOC and EL start at -1 before TypeBox runs.
    ''' </summary>
    Private Sub mniMeanModelRECCurves_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mniMeanModelRECCurves.Click
        Dim AOC, EL As Decimal
        AOC = -1D
        EL = -1D

        If PermutationState = 1 Then
            ' The graph is drawn only when TypeBox returns True. AOC and EL are then passed as
            ' strings from Decimal.ToString, which uses the current culture's decimal separator.
            If TypeBox(strLanguage_Permutation(16), AOC, EL, False, RemMniHotLetter(mniComparisonWithMeanModel), -1D, -1D, 0, 0, True) Then
                R_Sub_GraphMeanModelRECCurves(MeanModelErrorArrayName, MeanModelPredictionArrayName, AOC.ToString, EL.ToString)
            End If
        Else
            MsgBox(strLanguage_Permutation(17).Replace("{PermutationTest}", RemMniHotLetter(mniComparisonWithMeanModel)), MsgBoxStyle.Exclamation)
            Exit Sub
        End If
    End Sub
#End Region

#Region "ColourisePermutationforComparisonWiththeMeanModel"
    ''' <summary>
    ''' Bolds every heading and label written by the comparison. It then colours the mean and median
    ''' words, the error column's name and one more label in their own colours. It only affects text
    ''' already in rtbOutput.
    ''' </summary>
    Private Sub ColourisePermutationforComparisonWiththeMeanModel()
        If ShowWorkSpaceColoured Then
            ColouriseRTB(rtbOutput, strLanguage_Permutation(207).Replace("*", ""), FontStyle.Bold, OutputMainVariablesColours, Control.DefaultBackColor, 0, System.Text.RegularExpressions.RegexOptions.None)
            ' Each '-' is removed from these two headings before they are searched for.
            ColouriseRTB(rtbOutput, strLanguage_Permutation(208).Replace("-", ""), FontStyle.Bold, OutputMainVariablesColours, Control.DefaultBackColor, 0, System.Text.RegularExpressions.RegexOptions.None)
            ColouriseRTB(rtbOutput, strLanguage_Permutation(119).Replace("{ArErrors}", MeanModelErrorArrayName), FontStyle.Bold, OutputMainVariablesColours, Control.DefaultBackColor, 0, System.Text.RegularExpressions.RegexOptions.None)
            ColouriseRTB(rtbOutput, strLanguage_Permutation(120).Replace("{ArErrors}", MeanModelErrorArrayName), FontStyle.Bold, OutputMainVariablesColours, Control.DefaultBackColor, 0, System.Text.RegularExpressions.RegexOptions.None)
            ColouriseRTB(rtbOutput, strLanguage_Permutation(126), FontStyle.Bold, OutputMainVariablesColours, Control.DefaultBackColor, 0, System.Text.RegularExpressions.RegexOptions.None)
            ColouriseRTB(rtbOutput, strLanguage_Permutation(127), FontStyle.Bold, OutputMainVariablesColours, Control.DefaultBackColor, 0, System.Text.RegularExpressions.RegexOptions.None)
            ColouriseRTB(rtbOutput, strLanguage_Permutation(209).Replace("-", ""), FontStyle.Bold, OutputMainVariablesColours, Control.DefaultBackColor, 0, System.Text.RegularExpressions.RegexOptions.None)
            ColouriseRTB(rtbOutput, strLanguage_Permutation(128), FontStyle.Bold, OutputMainVariablesColours, Control.DefaultBackColor, 0, System.Text.RegularExpressions.RegexOptions.None)
            ColouriseRTB(rtbOutput, strLanguage_Permutation(129), FontStyle.Bold, OutputMainVariablesColours, Control.DefaultBackColor, 0, System.Text.RegularExpressions.RegexOptions.None)
            ColouriseRTB(rtbOutput, strLanguage_Permutation(130), FontStyle.Bold, OutputMainVariablesColours, Control.DefaultBackColor, 0, System.Text.RegularExpressions.RegexOptions.None)
            ColouriseRTB(rtbOutput, strLanguage_Permutation(131), FontStyle.Bold, OutputMainVariablesColours, Control.DefaultBackColor, 0, System.Text.RegularExpressions.RegexOptions.None)

            ColouriseRTB(rtbOutput, strLanguage_Permutation(99), FontStyle.Regular, MeanColour, Control.DefaultBackColor, 0, System.Text.RegularExpressions.RegexOptions.None)
            ColouriseRTB(rtbOutput, strLanguage_Permutation(100), FontStyle.Regular, MedianColour, Control.DefaultBackColor, 0, System.Text.RegularExpressions.RegexOptions.None)
            ColouriseRTB(rtbOutput, MeanModelErrorArrayName, FontStyle.Regular, DatasetHeadersColours, Control.DefaultBackColor, 0, System.Text.RegularExpressions.RegexOptions.None)
            ColouriseRTB(rtbOutput, strLanguage_Permutation(79), FontStyle.Regular, DatasetHeadersColours, Control.DefaultBackColor, 0, System.Text.RegularExpressions.RegexOptions.None)

        End If
    End Sub
#End Region

#Region "mniPredictionModels_Click"
    Private Sub mniPredictionModels_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mniPredictionModels.Click
        VariablesChoiceSub()
    End Sub

    ''' <summary>
    ''' Shows the prediction-models dialog and, on OK, starts the permutation test on bwPermutation.
    ''' </summary>
    Private Sub VariablesChoiceSub()
        Try
            ' The worker is checked both before the dialog opens and again after OK, right before
            ' RunWorkerAsync. RunWorkerAsync throws if the worker is still busy.
            If bwPermutation.IsBusy Then : MsgBox(strLanguage_Permutation(107), MsgBoxStyle.OkOnly) : Exit Sub : End If

            If dgvData.ColumnCount > 0 AndAlso dgvData.RowCount > 1 Then
                With New frmPredictionModelsDialog
                    .Text = RemMniHotLetter(mniPredictionModels)
                    .txtRepetition.Visible = True : .lblReplicates.Visible = True
                    .dgv = dgvData
                    If dgvData.SelectedColumns.Count > 0 Then
                        For i As Integer = 0 To dgvData.SelectedColumns.Count - 1
                            .IndexesToBeSelectedByDefault.Add(dgvData.SelectedColumns(i).Index)
                        Next
                    End If
                    If .ShowDialog() = DialogResult.OK Then
                        If bwPermutation.IsBusy Then : MsgBox(strLanguage_Permutation(107), MsgBoxStyle.OkOnly) : Exit Sub : End If
                        PermutationState = -1
                        ' The replicate count is stored in T_Repetition before the worker starts.
                        ' Non-numeric text throws here, so the worker is never started.
                        T_Repetition = CInt(.txtRepetition.Text)
                        bwPermutation.RunWorkerAsync()

                        ' DatasetLength equal to 2 selects the two-dataset layout of the controls,
                        ' and any other value selects the many-dataset layout.
                        If DatasetLength = 2 Then : ControlsTwoDatasetsStatusNormal() : Else : ControlsManyDatasetsStatusNormal() : End If
                    End If
                End With
            Else
                MsgBox(strLanguage_Permutation(36), MsgBoxStyle.Exclamation)
                Exit Sub
            End If
        Catch ex As Exception
            ' Restores the controls the test disables before the crash report is written.
            mnuPermutation.Enabled = True
            gbDataSet.Enabled = True
            pbPermutation.Visible = False
            lblPBPermuationText.Visible = False
            CreateCrashFile(ex, True, "", MsgBoxStyle.Exclamation)
        End Try
    End Sub
#End Region

#Region "BackGroundWorker"
    ''' <summary>
    ''' fncPermutation runs on the worker thread. This is why Load creates handles for the progress
    ''' controls that the worker's setters query.
    ''' </summary>
    Private Sub bwPermutation_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bwPermutation.DoWork
        fncPermutation()
    End Sub
#End Region

End Class
