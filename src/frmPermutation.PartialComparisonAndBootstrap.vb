' Handles the Analysis menu items for partial comparison, bootstrap confidence intervals and
' Scott-Knott on the permutation form. Each item hands the statistics to R_Func_ and R_Sub_
' routines and then writes or colours the text report in rtbOutput. Partial comparison collects
' its inputs from a shared dialog and runs the small or high projects routine. It then formats the
' result list by indices 0 to 8 and records PermutationState 5 or 6, while bootstrap records state
' 7 once its dialog closes with OK. The distribution and REC plot items read PermutationState and
' draw only after the matching run; otherwise they warn which test to run first. The error column
' names in PartialComparisonError1Name and PartialComparisonError2Name are shared by the report,
' its colouring and the REC curve calls.
Partial Public Class frmPermutation
    Inherits System.Windows.Forms.Form

    '******************************************
    '*** General Permutation-related calls
    '******************************************

#Region "Partial Comparison"

#Region "Partial Comparison Test"

    ''' <summary>
    ''' The shortcut of the parent item opens the Analysis menu at Partial Comparison, where the
    ''' small or high projects variant is chosen.
    ''' </summary>
    Private Sub mniPartialComparison_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mniPartialComparison.Click
        ' The Actions menu is dropped down first so that the partial comparison submenu opens from
        ' it, letting the user pick the small or high projects variant.
        mniActionsMenu.ShowDropDown()
        mniPartialComparison.ShowDropDown()
    End Sub

    ''' <summary>
    ''' Runs the small projects partial comparison. It gathers the indicator, percentile, two error
    ''' columns and replicate count from the dialog, calls R_Func_PartialComparisonForSmallProjects
    ''' and writes a fixed-layout report. The result list must hold at least nine values, read by
    ''' index 0 to 8; a shorter list raises an index error that lands in the Catch block. On success
    ''' PermutationState becomes 5.
    ''' </summary>
    Private Sub mniPartialComparisonForSmallProjects_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mniPartialComparisonForSmallProjects.Click

        Try

            ' Needs at least one column and more than one grid row; otherwise warning 117 is shown
            ' and no dialog opens.
            If dgvData.ColumnCount > 0 AndAlso dgvData.RowCount > 1 Then

                Dim frmDialog As New frmPartialComparisonDialog
                With frmDialog
                    .Text = RemMniHotLetter(mniPartialComparison)
                    .frm = Me
                    ' SmallerOrLarger 0 selects the small projects variant of the shared dialog;
                    ' the high projects handler passes 1.
                    .SmallerOrLarger = 0

                    If frmDialog.ShowDialog = Windows.Forms.DialogResult.OK Then

                        ' Captured before any work so that the elapsed time appended at the end of
                        ' the report covers the whole run.
                        Dim StartTime As DateTime = My.Computer.Clock.LocalTime

                        ' State -1 marks a run in progress; if an exception occurs before the end
                        ' the state stays -1, so the plot items refuse to draw.
                        PermutationState = -1
                        rtbOutput.Text = ""
                        rtbWorkspace.Text = ""

                        DisableFormTemporarily()

                        Dim idxError1 As Integer = frmDialog.cbLocalErrors1.SelectedIndex
                        Dim idxError2 As Integer = frmDialog.cbLocalErrors2.SelectedIndex

                        Dim arrIndicator As Double() = GetColumnAsDoubleArray(dtVariables, frmDialog.cbIndicatorVariable.SelectedIndex)
                        ' CDbl here and CInt below convert the dialog text using the current
                        ' culture; non-numeric text throws and is handled by the Catch block.
                        Dim Percentile As Double = CDbl(frmDialog.txtPercentileValue.Text)

                        ' The two names passed here are read back later for the table header, the
                        ' colouring pass and the REC curve calls.
                        Dim arrError1 As Double() = GetColumnAsDoubleArray(dtVariables, idxError1, PartialComparisonError1Name)
                        Dim arrError2 As Double() = GetColumnAsDoubleArray(dtVariables, idxError2, PartialComparisonError2Name)

                        Dim Replicates As Integer = CInt(frmDialog.txtReplicates.Text)

                        Dim PartialComparisonWorkerResults As List(Of Double) = R_Func_PartialComparisonForSmallProjects(arrIndicator, Percentile, arrError1, arrError2, Replicates)

                        Dim s1 As New Text.StringBuilder
                        s1.AppendLine(strLanguage_Permutation(222)) 'Results
                        s1.AppendLine(strLanguage_Permutation(223)) 'Using the Target Indicator
                        s1.AppendLine()

                        s1.AppendLine(strLanguage_Permutation(158))
                        ' Header row: a blank label cell padded to MaxTextSize, then each error
                        ' name padded to the same width so the value columns below line up.
                        s1.AppendLine(SpaceAString("", MaxTextSize, "None") & " " & SpaceAString(PartialComparisonError1Name, MaxTextSize) & " " & SpaceAString(PartialComparisonError2Name, MaxTextSize))

                        ' Results are grouped per error column: indices 0 and 1 belong to the
                        ' first error, 2 and 3 to the second. So the first row takes 0 and 2 and
                        ' the second row 1 and 3; a list starting 0.4, 0.3, 0.6, 0.5 prints rows
                        ' 0.4 / 0.6 and 0.3 / 0.5.
                        Dim value1 As String = Math.Round(PartialComparisonWorkerResults(0), MaxRoundNum).ToString
                        Dim value2 As String = Math.Round(PartialComparisonWorkerResults(2), MaxRoundNum).ToString
                        Dim value3 As String = Math.Round(PartialComparisonWorkerResults(1), MaxRoundNum).ToString
                        Dim value4 As String = Math.Round(PartialComparisonWorkerResults(3), MaxRoundNum).ToString

                        s1.AppendLine(SpaceAString(strLanguage_Permutation(159), MaxTextSize, "Right") & " " & SpaceAString(value1, MaxTextSize) & " " & SpaceAString(value2, MaxTextSize))
                        s1.AppendLine(SpaceAString(strLanguage_Permutation(160), MaxTextSize, "Right") & " " & SpaceAString(value3, MaxTextSize) & " " & SpaceAString(value4, MaxTextSize))
                        s1.AppendLine()

                        ' In the small projects report index 4 is printed before heading 224 with
                        ' label 161; the high projects report places it under that heading with
                        ' label 166 instead.
                        s1.AppendLine(strLanguage_Permutation(161) & Math.Round(PartialComparisonWorkerResults(4), MaxRoundNum).ToString)
                        s1.AppendLine()

                        s1.AppendLine(strLanguage_Permutation(224))
                        s1.AppendLine()

                        ' Indices 5 to 8 are printed one per line after heading 224, each rounded
                        ' to MaxRoundNum decimals.
                        s1.AppendLine(strLanguage_Permutation(162) & Math.Round(PartialComparisonWorkerResults(5), MaxRoundNum).ToString)
                        s1.AppendLine(strLanguage_Permutation(163) & Math.Round(PartialComparisonWorkerResults(6), MaxRoundNum).ToString)
                        s1.AppendLine(strLanguage_Permutation(164) & Math.Round(PartialComparisonWorkerResults(7), MaxRoundNum).ToString)
                        s1.AppendLine(strLanguage_Permutation(165) & Math.Round(PartialComparisonWorkerResults(8), MaxRoundNum).ToString)

                        s1.AppendLine()
                        s1.AppendLine(GetTimeDifference(My.Computer.Clock.LocalTime, StartTime))

                        rtbOutput.Text = ""
                        rtbOutput.Text = s1.ToString
                        rtbWorkspace.Text = ""
                        ' State 5 is set only after the report is written, so the plot items
                        ' accept it only for a completed small projects run.
                        PermutationState = 5
                        ' Colouring runs after the text is set, since it is given rtbOutput and
                        ' the same labels the report just wrote.
                        ReEnableForm()
                        ColourisePermutationForPartialComparisonForSmallProjects()

                    End If

                End With

            Else
                MsgBox(strLanguage_Permutation(117), MsgBoxStyle.Exclamation)
            End If

        Catch ex As Exception
            ' Restores the menu and dataset group and hides the progress bar and its label so the
            ' form stays usable after a failure, then records the exception in a crash file.
            mnuPermutation.Enabled = True
            gbDataSet.Enabled = True
            pbPermutation.Visible = False
            lblPBPermuationText.Visible = False
            CreateCrashFile(ex)
        End Try

    End Sub

    ''' <summary>
    ''' Same flow as the small projects handler but with SmallerOrLarger 1,
    ''' R_Func_PartialComparisonForHighProjects, title label 173 and a labelled line for index 4
    ''' under heading 224; success sets PermutationState 6.
    ''' </summary>
    Private Sub mniPartialComparisonForHighProjects_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mniPartialComparisonForHighProjects.Click

        Try

            If dgvData.ColumnCount > 0 AndAlso dgvData.RowCount > 1 Then

                Dim frmDialog As New frmPartialComparisonDialog
                With frmDialog
                    .Text = RemMniHotLetter(mniPartialComparison)
                    .frm = Me
                    .SmallerOrLarger = 1

                    If frmDialog.ShowDialog = Windows.Forms.DialogResult.OK Then

                        Dim StartTime As DateTime = My.Computer.Clock.LocalTime

                        PermutationState = -1
                        rtbOutput.Text = ""
                        rtbWorkspace.Text = ""

                        DisableFormTemporarily()

                        Dim idxError1 As Integer = frmDialog.cbLocalErrors1.SelectedIndex
                        Dim idxError2 As Integer = frmDialog.cbLocalErrors2.SelectedIndex

                        Dim arrIndicator As Double() = GetColumnAsDoubleArray(dtVariables, frmDialog.cbIndicatorVariable.SelectedIndex)
                        Dim Percentile As Double = CDbl(frmDialog.txtPercentileValue.Text)

                        Dim arrError1 As Double() = GetColumnAsDoubleArray(dtVariables, idxError1, PartialComparisonError1Name)
                        Dim arrError2 As Double() = GetColumnAsDoubleArray(dtVariables, idxError2, PartialComparisonError2Name)

                        Dim Replicates As Integer = CInt(frmDialog.txtReplicates.Text)

                        Dim PartialComparisonWorkerResults As List(Of Double) = R_Func_PartialComparisonForHighProjects(arrIndicator, Percentile, arrError1, arrError2, Replicates)

                        Dim s1 As New Text.StringBuilder
                        s1.AppendLine(strLanguage_Permutation(222)) 'Results
                        s1.AppendLine(strLanguage_Permutation(223)) 'Using the Target Indicator
                        s1.AppendLine()

                        s1.AppendLine(strLanguage_Permutation(173))
                        s1.AppendLine(SpaceAString("", MaxTextSize, "None") & " " & SpaceAString(PartialComparisonError1Name, MaxTextSize) & " " & SpaceAString(PartialComparisonError2Name, MaxTextSize))

                        Dim value1 As String = Math.Round(PartialComparisonWorkerResults(0), MaxRoundNum).ToString
                        ' Same per-error grouping as the small projects report: the first row
                        ' takes indices 0 and 2, the second row 1 and 3.
                        Dim value2 As String = Math.Round(PartialComparisonWorkerResults(2), MaxRoundNum).ToString
                        Dim value3 As String = Math.Round(PartialComparisonWorkerResults(1), MaxRoundNum).ToString
                        Dim value4 As String = Math.Round(PartialComparisonWorkerResults(3), MaxRoundNum).ToString

                        s1.AppendLine(SpaceAString(strLanguage_Permutation(159), MaxTextSize, "Right") & " " & SpaceAString(value1, MaxTextSize) & " " & SpaceAString(value2, MaxTextSize))
                        s1.AppendLine(SpaceAString(strLanguage_Permutation(160), MaxTextSize, "Right") & " " & SpaceAString(value3, MaxTextSize) & " " & SpaceAString(value4, MaxTextSize))

                        s1.AppendLine()

                        s1.AppendLine(strLanguage_Permutation(224))
                        s1.AppendLine()

                        ' Index 4 gets its own label 166 here, followed by indices 5 to 8 with the
                        ' same labels as the small projects report.
                        s1.AppendLine(strLanguage_Permutation(166) & Math.Round(PartialComparisonWorkerResults(4), MaxRoundNum).ToString)
                        s1.AppendLine(strLanguage_Permutation(162) & Math.Round(PartialComparisonWorkerResults(5), MaxRoundNum).ToString)
                        s1.AppendLine(strLanguage_Permutation(163) & Math.Round(PartialComparisonWorkerResults(6), MaxRoundNum).ToString)
                        s1.AppendLine(strLanguage_Permutation(164) & Math.Round(PartialComparisonWorkerResults(7), MaxRoundNum).ToString)
                        s1.AppendLine(strLanguage_Permutation(165) & Math.Round(PartialComparisonWorkerResults(8), MaxRoundNum).ToString)

                        s1.AppendLine()
                        s1.AppendLine(GetTimeDifference(My.Computer.Clock.LocalTime, StartTime))

                        rtbOutput.Text = ""
                        rtbOutput.Text = s1.ToString
                        rtbWorkspace.Text = ""
                        ' State 6 separates the high projects result from state 5 so the REC
                        ' handler picks the matching R routine.
                        PermutationState = 6
                        ReEnableForm()
                        ColourisePermutationForPartialComparisonForHighProjects()

                    End If

                End With

            Else
                MsgBox(strLanguage_Permutation(117), MsgBoxStyle.Exclamation)
            End If

        Catch ex As Exception
            ' Same recovery as the small projects handler before writing the crash file.
            mnuPermutation.Enabled = True
            gbDataSet.Enabled = True
            pbPermutation.Visible = False
            lblPBPermuationText.Visible = False
            CreateCrashFile(ex)
        End Try

    End Sub

#End Region

#Region "Distribution Plot"

    ''' <summary>
    ''' Draws the permutation distribution for either partial comparison variant; states 5 and 6
    ''' share one R routine, and any other state shows warning 17.
    ''' </summary>
    Private Sub mniPartialComparisonPermutationDistribution_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mniPartialComparisonPermutationDistribution.Click

        If PermutationState = 5 OrElse PermutationState = 6 Then
            Try
                R_Sub_PartialComparisonPermutationDistribution()
            Catch ex As Exception
                CreateCrashFile(ex)
            End Try
        Else
            ' The {PermutationTest} placeholder is filled with the caption returned by
            ' RemMniHotLetter for the partial comparison item, so the warning names the test to
            ' run first.
            MsgBox(strLanguage_Permutation(17).Replace("{PermutationTest}", RemMniHotLetter(mniPartialComparison)), MsgBoxStyle.Exclamation)
        End If

    End Sub

#End Region

#Region "Partial REC Curves"

    ''' <summary>
    ''' Asks for an x-axis label and an upper x limit, then draws partial REC curves for the two
    ''' stored error columns with the routine that matches the last run.
    ''' </summary>
    Private Sub mniPartialComparisonPartialRECCurves_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mniPartialComparisonPartialRECCurves.Click

        If PermutationState = 5 OrElse PermutationState = 6 Then
            Try

                Dim xLabelText As String = ""
                ' If either TypeBox prompt returns False the handler ends without drawing.
                If TypeBox(strLanguage_Permutation(147), xLabelText, False, RemMniHotLetter(mniPartialComparison)) = False Then Exit Sub

                Dim xLimEnd As Decimal
                If TypeBox(strLanguage_Permutation(146), xLimEnd, RemMniHotLetter(mniPartialComparison)) = False Then Exit Sub

                If PermutationState = 5 Then
                    ' The limit is passed as text from Decimal.ToString; the error names are the
                    ' ones stored by the last partial comparison run.
                    R_Sub_PartialComparisonPartialRECCurvesSmallProject(xLabelText, xLimEnd.ToString, PartialComparisonError1Name, PartialComparisonError2Name)
                ElseIf PermutationState = 6 Then
                    R_Sub_PartialComparisonPartialRECCurvesHighProject(xLabelText, xLimEnd.ToString, PartialComparisonError1Name, PartialComparisonError2Name)
                End If

            Catch ex As Exception
                CreateCrashFile(ex)
            End Try
        Else
            MsgBox(strLanguage_Permutation(17).Replace("{PermutationTest}", RemMniHotLetter(mniPartialComparison)), MsgBoxStyle.Exclamation)
        End If

    End Sub

#End Region

#Region "Colourise"

    ''' <summary>
    ''' Styles the small projects report only when ShowWorkSpaceColoured is on, passing the same
    ''' strLanguage_Permutation labels the report wrote, plus entries 99 and 100 in the mean and
    ''' median colours.
    ''' </summary>
    Private Sub ColourisePermutationForPartialComparisonForSmallProjects()

        If ShowWorkSpaceColoured Then
            ColouriseRTB(rtbOutput, strLanguage_Permutation(158), FontStyle.Bold, OutputMainVariablesColours)
            ColouriseRTB(rtbOutput, strLanguage_Permutation(159), FontStyle.Bold, OutputMainVariablesColours)
            ColouriseRTB(rtbOutput, strLanguage_Permutation(160), FontStyle.Bold, OutputMainVariablesColours)
            ColouriseRTB(rtbOutput, strLanguage_Permutation(161), FontStyle.Bold, OutputMainVariablesColours)
            ColouriseRTB(rtbOutput, strLanguage_Permutation(162), FontStyle.Bold, OutputMainVariablesColours)
            ColouriseRTB(rtbOutput, strLanguage_Permutation(163), FontStyle.Bold, OutputMainVariablesColours)
            ColouriseRTB(rtbOutput, strLanguage_Permutation(164), FontStyle.Bold, OutputMainVariablesColours)
            ColouriseRTB(rtbOutput, strLanguage_Permutation(165), FontStyle.Bold, OutputMainVariablesColours)

            ColouriseRTB(rtbOutput, strLanguage_Permutation(99), FontStyle.Regular, MeanColour)
            ColouriseRTB(rtbOutput, strLanguage_Permutation(100), FontStyle.Regular, MedianColour)

            ' Error names are padded with SpaceAString to MaxTextSize exactly as in the header
            ' row, so the text given matches what was written.
            ColouriseRTB(rtbOutput, SpaceAString(PartialComparisonError1Name, MaxTextSize), FontStyle.Regular, DatasetHeadersColours)
            ColouriseRTB(rtbOutput, SpaceAString(PartialComparisonError2Name, MaxTextSize), FontStyle.Regular, DatasetHeadersColours)

            ' Heading 222 is passed with asterisks removed and headings 223 and 224 with hyphens
            ' removed.
            ColouriseRTB(rtbOutput, strLanguage_Permutation(222).Replace("*", ""), FontStyle.Bold, OutputMainVariablesColours)
            ColouriseRTB(rtbOutput, strLanguage_Permutation(223).Replace("-", ""), FontStyle.Bold, OutputMainVariablesColours)
            ColouriseRTB(rtbOutput, strLanguage_Permutation(224).Replace("-", ""), FontStyle.Bold, OutputMainVariablesColours)
        End If

    End Sub

    ''' <summary>
    ''' Mirrors the small projects colouring, with title 173 and label 166 in place of 158 and 161,
    ''' matching the high projects report.
    ''' </summary>
    Private Sub ColourisePermutationForPartialComparisonForHighProjects()

        If ShowWorkSpaceColoured Then
            ColouriseRTB(rtbOutput, strLanguage_Permutation(173), FontStyle.Bold, OutputMainVariablesColours)
            ColouriseRTB(rtbOutput, strLanguage_Permutation(159), FontStyle.Bold, OutputMainVariablesColours)
            ColouriseRTB(rtbOutput, strLanguage_Permutation(160), FontStyle.Bold, OutputMainVariablesColours)
            ColouriseRTB(rtbOutput, strLanguage_Permutation(166), FontStyle.Bold, OutputMainVariablesColours)
            ColouriseRTB(rtbOutput, strLanguage_Permutation(162), FontStyle.Bold, OutputMainVariablesColours)
            ColouriseRTB(rtbOutput, strLanguage_Permutation(163), FontStyle.Bold, OutputMainVariablesColours)
            ColouriseRTB(rtbOutput, strLanguage_Permutation(164), FontStyle.Bold, OutputMainVariablesColours)
            ColouriseRTB(rtbOutput, strLanguage_Permutation(165), FontStyle.Bold, OutputMainVariablesColours)

            ColouriseRTB(rtbOutput, strLanguage_Permutation(99), FontStyle.Regular, MeanColour)
            ColouriseRTB(rtbOutput, strLanguage_Permutation(100), FontStyle.Regular, MedianColour)

            ColouriseRTB(rtbOutput, SpaceAString(PartialComparisonError1Name, MaxTextSize), FontStyle.Regular, DatasetHeadersColours)
            ColouriseRTB(rtbOutput, SpaceAString(PartialComparisonError2Name, MaxTextSize), FontStyle.Regular, DatasetHeadersColours)

            ColouriseRTB(rtbOutput, strLanguage_Permutation(222).Replace("*", ""), FontStyle.Bold, OutputMainVariablesColours)
            ColouriseRTB(rtbOutput, strLanguage_Permutation(223).Replace("-", ""), FontStyle.Bold, OutputMainVariablesColours)
            ColouriseRTB(rtbOutput, strLanguage_Permutation(224).Replace("-", ""), FontStyle.Bold, OutputMainVariablesColours)
        End If

    End Sub

#End Region

#End Region

#Region "Bootstrap Confidence Intervals"

#Region "Bootstrap Confidence Intervals Test"

    ''' <summary>
    ''' This handler formats no report itself; after the dialog it only sets the state and colours
    ''' rtbOutput.
    ''' </summary>
    Private Sub mniBootstrapConfidenceIntervals_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mniBootstrapConfidenceIntervals.Click

        If dgvData.ColumnCount > 0 AndAlso dgvData.RowCount > 1 Then

            Dim frmDialog As New frmBootstrapDialog
            With frmDialog
                .Text = RemMniHotLetter(mniBootstrapConfidenceIntervals)
                .frm = Me
                ShowDialogForm(frmDialog)

                ' State 7 is set after the bootstrap dialog closes with a finished run. This state is
                ' what unlocks the distribution plot and the REC-with-bands plot.
                If .DialogResult = Windows.Forms.DialogResult.OK Then PermutationState = 7
                ' Colouring is called whatever the dialog result, and does anything only when
                ' ShowWorkSpaceColoured is on.
                ColouriseBootstrapConfidenceIntervals()
            End With

        Else
            ' The data guard matches partial comparison but shows warning 22 instead of 117.
            MsgBox(strLanguage_Permutation(22), MsgBoxStyle.Exclamation)
        End If

    End Sub
#End Region

#Region "Distribution Plot"

    Private Sub mniBootstrapDistribution_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mniBootstrapDistribution.Click

        ' Only state 7, set when the bootstrap dialog closes with OK, allows this plot.
        If PermutationState = 7 Then
            R_Sub_ConstructionOfBootstrapCI()
        Else
            MsgBox(strLanguage_Permutation(17).Replace("{PermutationTest}", RemMniHotLetter(mniBootstrapConfidenceIntervals)), MsgBoxStyle.Exclamation)
        End If

    End Sub

#End Region

#Region "REC with Bootstrap Confidence Intervals"

    Private Sub mniRECBootstrapConfidenceIntervals_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mniRECBootstrapConfidenceIntervals.Click

        If PermutationState = 7 Then

            ' Both limits start at -1 and are filled by the two-value TypeBox prompt.
            Dim xLimBegin As Decimal = Decimal.MinusOne
            Dim xLimEnd As Decimal = Decimal.MinusOne

            Dim xLabelText As String = ""
            If TypeBox(strLanguage_Permutation(147), xLabelText, False, RemMniHotLetter(mniBootstrapConfidenceIntervals)) = False Then Exit Sub
            If TypeBox(strLanguage_Permutation(97), xLimBegin, xLimEnd, False, RemMniHotLetter(mniBootstrapConfidenceIntervals)) = False Then Exit Sub

            ' CInt rounds each Decimal limit half to even, so 2.5 becomes 2 and 3.5 becomes 4;
            ' ConfidenceLevel is passed as it currently stands.
            R_Sub_RecBootstrapConfidenceIntervals(ConfidenceLevel, CInt(xLimBegin), CInt(xLimEnd), xLabelText)

        Else
            MsgBox(strLanguage_Permutation(17).Replace("{PermutationTest}", RemMniHotLetter(mniBootstrapConfidenceIntervals)), MsgBoxStyle.Exclamation)
        End If

    End Sub

#End Region

#Region "Colourise"

    ''' <summary>
    ''' Colours bootstrap labels 24 and 30 to 34 in bold, and headings 225 to 227 with asterisks or
    ''' hyphens removed, when ShowWorkSpaceColoured is on.
    ''' </summary>
    Private Sub ColouriseBootstrapConfidenceIntervals()

        If ShowWorkSpaceColoured Then
            ColouriseRTB(rtbOutput, strLanguage_Permutation(24), FontStyle.Bold, OutputMainVariablesColours)
            ColouriseRTB(rtbOutput, strLanguage_Permutation(30), FontStyle.Bold, OutputMainVariablesColours)
            ColouriseRTB(rtbOutput, strLanguage_Permutation(31), FontStyle.Bold, OutputMainVariablesColours)
            ColouriseRTB(rtbOutput, strLanguage_Permutation(32), FontStyle.Bold, OutputMainVariablesColours)
            ColouriseRTB(rtbOutput, strLanguage_Permutation(33), FontStyle.Bold, OutputMainVariablesColours)
            ColouriseRTB(rtbOutput, strLanguage_Permutation(34), FontStyle.Bold, OutputMainVariablesColours)

            ColouriseRTB(rtbOutput, strLanguage_Permutation(225).Replace("*", ""), FontStyle.Bold, OutputMainVariablesColours)
            ColouriseRTB(rtbOutput, strLanguage_Permutation(226).Replace("-", ""), FontStyle.Bold, OutputMainVariablesColours)
            ColouriseRTB(rtbOutput, strLanguage_Permutation(227).Replace("-", ""), FontStyle.Bold, OutputMainVariablesColours)
        End If

    End Sub

#End Region

#End Region

#Region "Scott-Knott"

    ''' <summary>
    ''' Runs the Scott-Knott analysis, offering once to install R packages and retry after the first
    ''' failure.
    ''' </summary>
    Private Sub mniScottKnott_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mniScottKnott.Click

        ' Counts failures within this click so the install prompt is offered only once.
        Dim FailureCount As Integer = 0

Retry:
        Try
            ScottKnottActualSub()

        Catch ex As Exception
            FailureCount += 1
            ' The form is re-enabled before logging so it is usable whether or not the user
            ' retries.
            ReEnableForm()
            CreateCrashFile(ex)
            ' On a second failure FailureCount is 2, so no prompt appears and the handler returns
            ' after writing the crash file.
            If FailureCount = 1 Then
                ' Only Yes leads to the install and retry; No and Cancel both end the handler.
                If MsgBox(strLanguage_Permutation(132) & vbCrLf & strLanguage_Permutation(133) & vbCrLf & strLanguage_Permutation(134), MsgBoxStyle.YesNoCancel) = MsgBoxResult.Yes Then
                    ' After the R packages laercio and lsr are installed, the analysis runs once
                    ' more, and a second failure is caught here too.
                    DownloadRLibraries({"laercio", "lsr"})
                    GoTo Retry
                End If
            End If
        End Try

    End Sub

#End Region

End Class
