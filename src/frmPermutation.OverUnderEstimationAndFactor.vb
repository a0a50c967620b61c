' Runs two permutation analyses from the form's menus, reports their results, and colours the
' report text. The two analyses are over/under-estimation and a two-level factor affecting cost.
' Each analysis handler checks that the grid holds data, opens its dialog, and reads the chosen
' columns of dtVariables as Double arrays. It then calls an R-backed function and writes the
' returned values into rtbOutput, and rtbWorkspace where used. Finally it sets the shared
' PermutationState to 3 or 4 and calls its colouring routine. The graph menu items read
' PermutationState and refuse to run unless it holds the value left by their own analysis. Every
' colouring routine does nothing when ShowWorkSpaceColoured is False.
Imports StatREC.modCommon
Imports StatREC.modFileDirectory
Imports StatREC.modFunctions
Imports StatREC.modGlobal
Imports System.Math
Imports System.Text.RegularExpressions

Partial Public Class frmPermutation
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Styles the labels of a prediction-model permutation report in rtbOutput and rtbWorkspace,
    ''' choosing one label set for exactly two datasets and another for any other count. Each call
    ''' hands ColouriseRTB one label from strLanguage_Permutation with a font style, fore colour and
    ''' back colour, so the labels here must match the text the report was built with.
    ''' </summary>
    Private Sub ColourisePermutationForPredictionModels()
        ' With coloured display switched off, both boxes keep their plain text.
        If ShowWorkSpaceColoured = False Then Exit Sub
        Dim k, j, i As Integer

        ' Two datasets take the pairwise heading set (210 to 212). Any other count takes the
        ' triangle set (213 to 215) with the p-value highlighting.
        If DatasetLength = 2 Then
            ' The asterisks and dashes are stripped from these heading strings, so only their
            ' remaining words are passed for styling.
            ColouriseRTB(Me.rtbOutput, Me.strLanguage_Permutation(210).Replace("*", ""), FontStyle.Bold, OutputMainVariablesColours, Control.DefaultBackColor, 0, RegexOptions.None)
            ColouriseRTB(Me.rtbOutput, Me.strLanguage_Permutation(211).Replace("-", ""), FontStyle.Bold, OutputMainVariablesColours, Control.DefaultBackColor, 0, RegexOptions.None)
            ColouriseRTB(Me.rtbOutput, Me.strLanguage_Permutation(212).Replace("-", ""), FontStyle.Bold, OutputMainVariablesColours, Control.DefaultBackColor, 0, RegexOptions.None)
            ColouriseRTB(Me.rtbOutput, Me.strLanguage_Permutation(52), FontStyle.Bold, OutputMainVariablesColours, Control.DefaultBackColor, 0, RegexOptions.None)
            ' The mean and median labels are padded by SpaceAString to MaxTextSize with "Right",
            ' the same way as the dataset names in the loop below.
            ColouriseRTB(Me.rtbOutput, SpaceAString(Me.strLanguage_Permutation(99), MaxTextSize, "Right"), FontStyle.Regular, MeanColour, Control.DefaultBackColor, 0, RegexOptions.None)
            ColouriseRTB(Me.rtbOutput, SpaceAString(Me.strLanguage_Permutation(100), MaxTextSize, "Right"), FontStyle.Regular, MedianColour, Control.DefaultBackColor, 0, RegexOptions.None)
            For k = 0 To DatasetLength - 1
                ColouriseRTB(Me.rtbOutput, SpaceAString(DatasetNames(k), MaxTextSize, "Right"), FontStyle.Regular, DatasetHeadersColours, Control.DefaultBackColor, 0, RegexOptions.None)
            Next k
            ' The significance-level label is underlined on SignificanceLvlClr, and label 88 is
            ' shown in red.
            ColouriseRTB(Me.rtbOutput, Me.strLanguage_Permutation(87), FontStyle.Underline, Control.DefaultForeColor, SignificanceLvlClr, 0, RegexOptions.None)
            ColouriseRTB(Me.rtbOutput, Me.strLanguage_Permutation(88), FontStyle.Regular, Color.Red, Control.DefaultBackColor, 0, RegexOptions.None)
            ColouriseRTB(Me.rtbOutput, Me.strLanguage_Permutation(60), FontStyle.Bold, OutputMainVariablesColours, Control.DefaultBackColor, 0, RegexOptions.None)
            ColouriseRTB(Me.rtbOutput, Me.strLanguage_Permutation(85), FontStyle.Bold, OutputMainVariablesColours, Control.DefaultBackColor, 0, RegexOptions.None)
            ColouriseRTB(Me.rtbOutput, Me.strLanguage_Permutation(86), FontStyle.Bold, OutputMainVariablesColours, Control.DefaultBackColor, 0, RegexOptions.None)
            ' Workspace repetition labels are coloured only while T_Repetition times
            ' n_NumberOfErrors stays under 60000. For example, 1000 repetitions and 50 errors give
            ' 50000, so 1000 labels are coloured. At 1000 and 60 the product is 60000 and none are
            ' coloured.
            If (T_Repetition * n_NumberOfErrors) < 60000 Then
                For j = 0 To T_Repetition - 1
                    ' Each repetition number j+1 goes to Zero_A_String with the digit count of
                    ' T_Repetition as width. For example, T_Repetition = 250 gives a width of 3.
                    ColouriseRTB(Me.rtbWorkspace, Me.strLanguage_Permutation(71) & Zero_A_String((j + 1).ToString, T_Repetition.ToString.Length, -1), FontStyle.Bold, WorkSpaceMainVariablesColours, Control.DefaultBackColor, 0, RegexOptions.None)
                Next
            End If
        Else
            ' When TrianglePvalues is Nothing, the triangle headings and the yellow marking are
            ' skipped, but the remaining labels are still styled.
            If Not (TrianglePvalues Is Nothing) Then
                ColouriseRTB(Me.rtbOutput, Me.strLanguage_Permutation(213).Replace("*", ""), FontStyle.Bold, OutputMainVariablesColours, Control.DefaultBackColor, 0, RegexOptions.None)
                ColouriseRTB(Me.rtbOutput, Me.strLanguage_Permutation(214).Replace("-", ""), FontStyle.Bold, OutputMainVariablesColours, Control.DefaultBackColor, 0, RegexOptions.None)
                ColouriseRTB(Me.rtbOutput, Me.strLanguage_Permutation(215).Replace("-", ""), FontStyle.Bold, OutputMainVariablesColours, Control.DefaultBackColor, 0, RegexOptions.None)
                Dim Start As Integer = -1
                Dim SearchFrom As Integer = 0
                ColouriseRTB(Me.rtbOutput, Me.strLanguage_Permutation(123), FontStyle.Bold, OutputMainVariablesColours, Control.DefaultBackColor, 0, RegexOptions.None)
                ' Only p-values at or below SignificanceLvl are looked up. A value equal to the
                ' level counts as significant.
                For s As Integer = 0 To TrianglePvalues.Length - 1
                    If TrianglePvalues(s) <= SignificanceLvl Then
                        ' The search text is CStr of the value followed by "*". If that string
                        ' differs from how the value was written into the report, Find returns -1
                        ' and the value is passed over.
                        Start = Me.rtbOutput.Find(CStr(TrianglePvalues(s)) & "*", SearchFrom, RichTextBoxFinds.None)
                        If Start <> -1 Then
                            ' The search only moves forward from SearchFrom. Equal p-values
                            ' therefore shade successive occurrences rather than the first one
                            ' again. TrianglePvalues must follow the order of the report text, or
                            ' a value lying before the cursor is missed.
                            SearchFrom = Start
                            ' A second Find moves from the start of the number to its asterisk,
                            ' and that position becomes the selection start for the yellow back
                            ' colour.
                            Start = Me.rtbOutput.Find("*", SearchFrom, RichTextBoxFinds.None)
                            Me.rtbOutput.SelectionStart = Start
                            Me.rtbOutput.SelectionBackColor = Color.Yellow

                            ' The cursor moves one character past the asterisk. An asterisk at 120
                            ' makes the next search start at 121.
                            SearchFrom = Start + 1
                        End If
                    End If
                Next
            End If

            ' In this branch label 70 is styled, and it does not appear in the two-dataset branch.
            ColouriseRTB(Me.rtbOutput, SpaceAString(Me.strLanguage_Permutation(99), MaxTextSize, "Right"), FontStyle.Regular, MeanColour, Control.DefaultBackColor, 0, RegexOptions.None)
            ColouriseRTB(Me.rtbOutput, SpaceAString(Me.strLanguage_Permutation(100), MaxTextSize, "Right"), FontStyle.Regular, MedianColour, Control.DefaultBackColor, 0, RegexOptions.None)
            ColouriseRTB(Me.rtbOutput, Me.strLanguage_Permutation(70), FontStyle.Bold, OutputMainVariablesColours, Control.DefaultBackColor, 0, RegexOptions.None)
            ColouriseRTB(Me.rtbOutput, Me.strLanguage_Permutation(52), FontStyle.Bold, OutputMainVariablesColours, Control.DefaultBackColor, 0, RegexOptions.None)
            For i = 0 To DatasetLength - 1
                ColouriseRTB(Me.rtbOutput, SpaceAString(DatasetNames(i), MaxTextSize, "Right"), FontStyle.Regular, DatasetHeadersColours, Control.DefaultBackColor, 0, RegexOptions.None)
            Next i
            ' Here the limit also counts CombinationsCount. For example, 3 combinations × 100
            ' repetitions × 150 errors = 45000, which is coloured. Three combinations × 200 × 100
            ' = 60000, which is not.
            If CombinationsCount * T_Repetition * n_NumberOfErrors < 60000 Then
                For k = 0 To T_Repetition - 1
                    ColouriseRTB(Me.rtbWorkspace, Me.strLanguage_Permutation(71) & Zero_A_String((k + 1).ToString, T_Repetition.ToString.Length, -1), FontStyle.Bold, WorkSpaceMainVariablesColours, Control.DefaultBackColor, 0, RegexOptions.None)
                Next k
            End If
        End If
        ' These three workspace labels are styled in both branches, after the branch-specific
        ' work.
        ColouriseRTB(Me.rtbWorkspace, Me.strLanguage_Permutation(66), FontStyle.Bold, WorkSpaceMainVariablesColours, Control.DefaultBackColor, 0, RegexOptions.None)
        ColouriseRTB(Me.rtbWorkspace, Me.strLanguage_Permutation(67), FontStyle.Bold, WorkSpaceMainVariablesColours, Control.DefaultBackColor, 0, RegexOptions.None)
        ColouriseRTB(Me.rtbWorkspace, Me.strLanguage_Permutation(58), FontStyle.Bold, WorkSpaceMainVariablesColours, Control.DefaultBackColor, 0, RegexOptions.None)

    End Sub

    ''' <summary>
    ''' Runs the over/under-estimation analysis. The grid must have at least one column and more
    ''' than one row, or message 117 is shown and nothing else happens.
    ''' </summary>
    Private Sub mniOverUnderEstimation_Click(sender As Object, e As EventArgs) Handles mniOverUnderEstimation.Click
        Try
            If dgvData.ColumnCount > 0 AndAlso dgvData.RowCount > 1 Then

                ' The start time is taken before the dialog opens, so the reported duration
                ' includes the time spent in the dialog.
                Dim tmStartingTime As Date = My.Computer.Clock.LocalTime

                'Open the dialog
                Dim frmOverUnderDialog As New frmOverUnderEstimationDialog
                With frmOverUnderDialog
                    .Text = RemMniHotLetter(mniOverUnderEstimation)
                    ' The dialog receives a reference to this form through frm.
                    .frm = Me
                    'Is the user going to proceed?
                    If .ShowDialog = Windows.Forms.DialogResult.OK Then
                        ' PermutationState is -1 while the run is in progress. Both over/under
                        ' graph items require 3, so they refuse to run until it finishes.
                        PermutationState = -1

                        ' The menu and the dataset group are disabled, and a marquee bar and its
                        ' label are shown. Both the success path and the Catch block undo these
                        ' four changes.
                        Me.mnuPermutation.Enabled = False
                        Me.gbDataSet.Enabled = False
                        Me.pbPermutation.Style = ProgressBarStyle.Marquee
                        Me.pbPermutation.Visible = True
                        Me.lblPBPermuationText.Visible = True

                        ' The same combo index names a dgvData column here and selects a
                        ' dtVariables column below, so both must list the columns in the same
                        ' order. The header text is kept for the REC curve graph.
                        OverUnderEstErrorArrayName = dgvData.Columns(.cbLocalErrors.SelectedIndex).HeaderText
                        Dim SelectedLocalError As Integer = .cbLocalErrors.SelectedIndex
                        Dim SelectedOverUnEstimation As Integer = .cbOverUnderEstimation.SelectedIndex

                        ' A non-numeric replicate count makes CInt throw, and the Catch block then
                        ' restores the controls.
                        Dim intReplicates As Integer = CInt(.txtReplicates.Text)
                        Dim dblErrorArray() As Double = GetColumnAsDoubleArray(Me.dtVariables, SelectedLocalError, Nothing, False, True)
                        Dim dblIndicatorArray() As Double = GetColumnAsDoubleArray(Me.dtVariables, SelectedOverUnEstimation, Nothing, False, True)

                        ' This array starts empty, and whatever it holds after the R call is what
                        ' the workspace displays.
                        Dim dblMaximumVerticalDeviations() As Double = {}
                        ' The result list is read at indices 0 to 5. A list with fewer than six
                        ' entries throws inside the Try.
                        Dim lResults As Generic.List(Of Double) = R_Func_EstimationOfOverUnderEstimation(dblErrorArray, dblIndicatorArray, intReplicates, dblMaximumVerticalDeviations)

                        Dim sb As New System.Text.StringBuilder
                        sb.AppendLine(strLanguage_Permutation(216))
                        sb.AppendLine(strLanguage_Permutation(217))
                        sb.AppendLine()
                        ' Each output line is a label followed by its value. The same labels (98,
                        ' 101, 113 to 116) are what the colouring routine looks for, so the two
                        ' must change together.
                        sb.AppendLine(strLanguage_Permutation(98) & lResults(0))
                        sb.AppendLine()
                        sb.AppendLine(strLanguage_Permutation(101) & lResults(1))
                        sb.AppendLine()
                        sb.AppendLine(strLanguage_Permutation(218))
                        sb.AppendLine()
                        sb.AppendLine(strLanguage_Permutation(113) & lResults(2))
                        sb.AppendLine()
                        sb.AppendLine(strLanguage_Permutation(114) & lResults(3))
                        sb.AppendLine()
                        sb.AppendLine(strLanguage_Permutation(115) & lResults(4))
                        sb.AppendLine()
                        sb.AppendLine(strLanguage_Permutation(116) & lResults(5))


                        sb.AppendLine()


                        ' The elapsed time is measured from the start time up to now.
                        sb.AppendLine(GetTimeDifference(tmStartingTime, My.Computer.Clock.LocalTime, "Default"))

                        ' The output box is cleared before the new report replaces its text.
                        rtbOutput.Text = ""
                        rtbOutput.Text = sb.ToString

                        Dim sb2 As New System.Text.StringBuilder
                        sb2.AppendLine(strLanguage_Permutation(67))
                        sb2.AppendLine()
                        ' The deviations are laid out by ArrayBox with tab separators under
                        ' workspace label 67.
                        sb2.AppendLine(ArrayBox(True, dblMaximumVerticalDeviations, vbTab))
                        rtbWorkspace.Text = ""
                        rtbWorkspace.Text = sb2.ToString

                        Me.mnuPermutation.Enabled = True
                        Me.gbDataSet.Enabled = True
                        Me.pbPermutation.Visible = False
                        Me.lblPBPermuationText.Visible = False
                        ' State 3 unlocks the REC curve and permutation distribution items for
                        ' this analysis.
                        PermutationState = 3
                        Call ColourisePermutationForOverUnderEstimation()
                    End If
                End With
            Else
                MsgBox(strLanguage_Permutation(117), MsgBoxStyle.Exclamation)
            End If
        Catch ex As Exception
            Me.mnuPermutation.Enabled = True
            Me.gbDataSet.Enabled = True
            Me.pbPermutation.Visible = False
            Me.lblPBPermuationText.Visible = False
            CreateCrashFile(ex, True, "", MsgBoxStyle.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Draws REC curves for the last over/under run, and only when PermutationState is 3. Otherwise
    ''' message 17 is shown with {PermutationTest} replaced by the analysis menu text, without its
    ''' hot letter.
    ''' </summary>
    Private Sub mniOverUnderEstimationRECCurves_Click(sender As Object, e As EventArgs) Handles mniOverUnderEstimationRECCurves.Click
        If PermutationState <> 3 Then
            MsgBox(strLanguage_Permutation(17).Replace("{PermutationTest}", RemMniHotLetter(mniOverUnderEstimation)), MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        Dim xLimBegin, xLimEnd As Decimal
        ' TypeBox asks for the two axis limits. If it returns False the user has cancelled, and no
        ' graph is drawn.
        If TypeBox(strLanguage_Permutation(118), xLimBegin, xLimEnd, False, RemMniHotLetter(mniOverUnderEstimation), -1, -1, 0, 0, True) = False Then Exit Sub
        ' The error column name saved during the run is passed along with both limits as strings.
        Call R_Sub_GraphOverUnderEstimationRecCurves(OverUnderEstErrorArrayName, xLimBegin.ToString, xLimEnd.ToString)
    End Sub

    Private Sub mniOverUnderEstimationPermutationDistr_Click(sender As Object, e As EventArgs) Handles mniOverUnderEstimationPermutationDistr.Click
        If PermutationState <> 3 Then
            MsgBox(strLanguage_Permutation(17).Replace("{PermutationTest}", RemMniHotLetter(mniOverUnderEstimation)), MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        ' The distribution graph takes no arguments from this form, so the only check made is on
        ' PermutationState.
        Call R_Sub_GraphOverUnderEstimationPermutationDistribution()
    End Sub

    ''' <summary>
    ''' Styles the over/under-estimation report. The labels must match the ones the click handler
    ''' wrote into rtbOutput and rtbWorkspace.
    ''' </summary>
    Private Sub ColourisePermutationForOverUnderEstimation()
        If ShowWorkSpaceColoured = False Then Exit Sub
        ColouriseRTB(Me.rtbOutput, Me.strLanguage_Permutation(216).Replace("*", ""), FontStyle.Bold, OutputMainVariablesColours, Control.DefaultBackColor, 0, RegexOptions.None)
        ColouriseRTB(Me.rtbOutput, Me.strLanguage_Permutation(217).Replace("-", ""), FontStyle.Bold, OutputMainVariablesColours, Control.DefaultBackColor, 0, RegexOptions.None)
        ColouriseRTB(Me.rtbOutput, Me.strLanguage_Permutation(218).Replace("-", ""), FontStyle.Bold, OutputMainVariablesColours, Control.DefaultBackColor, 0, RegexOptions.None)
        ColouriseRTB(Me.rtbOutput, Me.strLanguage_Permutation(98), FontStyle.Bold, OutputMainVariablesColours, Control.DefaultBackColor, 0, RegexOptions.None)
        ColouriseRTB(Me.rtbOutput, Me.strLanguage_Permutation(101), FontStyle.Bold, OutputMainVariablesColours, Control.DefaultBackColor, 0, RegexOptions.None)
        ColouriseRTB(Me.rtbOutput, Me.strLanguage_Permutation(113), FontStyle.Bold, OutputMainVariablesColours, Control.DefaultBackColor, 0, RegexOptions.None)
        ColouriseRTB(Me.rtbOutput, Me.strLanguage_Permutation(114), FontStyle.Bold, OutputMainVariablesColours, Control.DefaultBackColor, 0, RegexOptions.None)
        ColouriseRTB(Me.rtbOutput, Me.strLanguage_Permutation(115), FontStyle.Bold, OutputMainVariablesColours, Control.DefaultBackColor, 0, RegexOptions.None)
        ColouriseRTB(Me.rtbOutput, Me.strLanguage_Permutation(116), FontStyle.Bold, OutputMainVariablesColours, Control.DefaultBackColor, 0, RegexOptions.None)

        ' The workspace heading takes OutputMainVariablesColours here, not the workspace colour
        ' used for prediction models.
        ColouriseRTB(Me.rtbWorkspace, Me.strLanguage_Permutation(67), FontStyle.Bold, OutputMainVariablesColours, Control.DefaultBackColor, 0, RegexOptions.None)
    End Sub

    ''' <summary>
    ''' Runs the two-level factor affecting cost analysis, with the same grid guard and message 117
    ''' as the over/under handler.
    ''' </summary>
    Private Sub mniFactorsAffectingCost_Click(sender As Object, e As EventArgs) Handles mniFactorsAffectingCost.Click
        Try
            If dgvData.ColumnCount > 0 AndAlso dgvData.RowCount > 1 Then


                Dim frmFactorAffectingCost As New frmFactorAffectingCostDialog
                With frmFactorAffectingCost
                    'Show the text of the menu item without the hotkey
                    .Text = RemMniHotLetter(mniFactorsAffectingCost)
                    'store the form for later use
                    .frm = Me

                    'Open the dialog 
                    If frmFactorAffectingCost.ShowDialog = Windows.Forms.DialogResult.OK Then
                        'The time that the process started
                        Dim tmStartingTime As Date = My.Computer.Clock.LocalTime
                        ' Here the start time is taken only after the dialog returns OK, and both
                        ' boxes are cleared before the form is disabled.
                        PermutationState = -1
                        rtbOutput.Text = ""
                        rtbWorkspace.Text = ""
                        Call DisableFormTemporarily()

                        'Get the selected error index
                        Dim intSelectedError As Integer = .cbLocalErrors.SelectedIndex
                        ' Both combo indexes are used directly as dtVariables column positions.
                        Dim SelectedFactorIndex As Integer = .cbFactor.SelectedIndex

                        ' The ColumnName is kept for the REC curve script placeholder
                        ' {ArErrorsName}.
                        FactorAffectingCostErrorsName = Me.dtVariables.Columns(intSelectedError).ColumnName


                        ' get the columns from the data table
                        Dim dblErrorsArray() As Double = GetColumnAsDoubleArray(Me.dtVariables, intSelectedError, Nothing, False, True)
                        ' The factor column is read the same way as the errors column. The R
                        ' function is then expected to split the errors into the two groups
                        ' printed below.
                        Dim dblFactorArray() As Double = GetColumnAsDoubleArray(Me.dtVariables, SelectedFactorIndex, Nothing, False, True)
                        'The number of permutations
                        Dim intReplicates As Integer = CInt(.txtReplicates.Text)

                        ' The two groups start empty and are printed after the call under labels
                        ' 167 and 168.
                        Dim group1 As Double() = {}
                        Dim group2 As Double() = {}

                        ' ReturnVariables is read at indices 0 to 3, so it needs at least four
                        ' entries or the Try block catches the failure.
                        Dim ReturnVariables As List(Of Double) = R_Func_FactorAffectingCost(dblErrorsArray,
                                                                                        dblFactorArray,
                                                                                        intReplicates, _
                                                                                        group1, group2)

                        Dim sb As New System.Text.StringBuilder
                        sb.AppendLine(strLanguage_Permutation(219))
                        sb.AppendLine(strLanguage_Permutation(220))
                        sb.AppendLine()
                        sb.AppendLine(strLanguage_Permutation(167))
                        sb.AppendLine(ArrayBox(True, group1, vbTab))
                        sb.AppendLine()
                        sb.AppendLine(strLanguage_Permutation(168))
                        sb.AppendLine(ArrayBox(True, group2, vbTab))

                        sb.AppendLine()
                        sb.AppendLine(strLanguage_Permutation(221))
                        sb.AppendLine()
                        ' Labels 169 to 172 prefix the four values. The colouring routine relies
                        ' on these same labels.
                        sb.AppendLine(strLanguage_Permutation(169) & ReturnVariables(0))
                        sb.AppendLine(strLanguage_Permutation(170) & ReturnVariables(1))
                        sb.AppendLine(strLanguage_Permutation(171) & ReturnVariables(2))
                        sb.AppendLine(strLanguage_Permutation(172) & ReturnVariables(3))
                        sb.AppendLine()
                        sb.AppendLine(GetTimeDifference(My.Computer.Clock.LocalTime, tmStartingTime, "Default"))
                        rtbOutput.Text = ""
                        rtbOutput.Text = sb.ToString

                        ' This analysis leaves the workspace empty, although label 67 is still
                        ' passed to the colouring routine.
                        rtbWorkspace.Text = ""

                        ' State 4 unlocks the two factor graph items. Setting it is what separates
                        ' them from the over/under items, which need 3.
                        PermutationState = 4
                        Call ReEnableForm()
                        Call ColourisePermutationForFactorAffectingCost()
                    End If
                End With
            Else
                MsgBox(strLanguage_Permutation(117), MsgBoxStyle.Exclamation)
            End If
        Catch ex As Exception
            ' ReEnableForm restores the form, and PermutationState keeps whatever value it had
            ' reached.
            Call ReEnableForm()
            CreateCrashFile(ex, True, "", MsgBoxStyle.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Shows the factor permutation distribution, but only after a factor run has left
    ''' PermutationState at 4.
    ''' </summary>
    Private Sub mniFactorAffectingCostPermutationDistribution_Click(sender As Object, e As EventArgs) Handles mniFactorAffectingCostPermutationDistribution.Click
        If PermutationState <> 4 Then
            MsgBox(strLanguage_Permutation(17).Replace("{PermutationTest}", RemMniHotLetter(mniFactorsAffectingCost)), MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        ' The script path is strFunctions joined directly to a relative path, so strFunctions must
        ' end with a directory separator. Nothing is substituted in the script.
        RSource(strFunctions & "Factor affecting Cost (Two levels)\[Graph] Permutation Distribution for Factor (Two Levels).R", -1, Nothing, True)
    End Sub

    ''' <summary>
    ''' Draws the factor REC curves after a successful factor run, using limits the user enters.
    ''' </summary>
    Private Sub mniFactorAffectingCostRECCurves_Click(sender As Object, e As EventArgs) Handles mniFactorAffectingCostRECCurves.Click
        If PermutationState <> 4 Then
            MsgBox(strLanguage_Permutation(17).Replace("{PermutationTest}", RemMniHotLetter(mniFactorsAffectingCost)), MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        Dim xLimBegin, xLimEnd As Decimal
        xLimBegin = 0
        xLimEnd = 0
        ' If the user cancels TypeBox, the method exits and no script is run.
        If TypeBox(strLanguage_Permutation(118), xLimBegin, xLimEnd, False, RemMniHotLetter(mniFactorsAffectingCost), -1, -1, 0, 0, True) = False Then Exit Sub

        ' The replacement array lists token, value pairs. It fills in the saved error column name
        ' and the two limits as strings.
        RSource(strFunctions & "Factor affecting Cost (Two levels)\[Graph] REC curves for Factor (Two Levels).R", -1, _
                        {"{ArErrorsName}", FactorAffectingCostErrorsName, _
                        "{xLimBegin}", xLimBegin.ToString, _
                        "{xLimEnd}", xLimEnd.ToString}, True)
    End Sub

    ''' <summary>
    ''' Styles the factor report: group headings, the four result labels, then the three section
    ''' headings with their asterisks and dashes stripped.
    ''' </summary>
    Private Sub ColourisePermutationForFactorAffectingCost()
        If ShowWorkSpaceColoured = False Then Exit Sub
        ColouriseRTB(Me.rtbOutput, Me.strLanguage_Permutation(167), FontStyle.Bold, OutputMainVariablesColours, Control.DefaultBackColor, 0, RegexOptions.None)
        ColouriseRTB(Me.rtbOutput, Me.strLanguage_Permutation(168), FontStyle.Bold, OutputMainVariablesColours, Control.DefaultBackColor, 0, RegexOptions.None)
        ColouriseRTB(Me.rtbOutput, Me.strLanguage_Permutation(169), FontStyle.Bold, OutputMainVariablesColours, Control.DefaultBackColor, 0, RegexOptions.None)
        ColouriseRTB(Me.rtbOutput, Me.strLanguage_Permutation(170), FontStyle.Bold, OutputMainVariablesColours, Control.DefaultBackColor, 0, RegexOptions.None)
        ColouriseRTB(Me.rtbOutput, Me.strLanguage_Permutation(171), FontStyle.Bold, OutputMainVariablesColours, Control.DefaultBackColor, 0, RegexOptions.None)
        ColouriseRTB(Me.rtbOutput, Me.strLanguage_Permutation(172), FontStyle.Bold, OutputMainVariablesColours, Control.DefaultBackColor, 0, RegexOptions.None)

        ColouriseRTB(Me.rtbOutput, Me.strLanguage_Permutation(219).Replace("*", ""), FontStyle.Bold, OutputMainVariablesColours, Control.DefaultBackColor, 0, RegexOptions.None)
        ColouriseRTB(Me.rtbOutput, Me.strLanguage_Permutation(220).Replace("-", ""), FontStyle.Bold, OutputMainVariablesColours, Control.DefaultBackColor, 0, RegexOptions.None)
        ColouriseRTB(Me.rtbOutput, Me.strLanguage_Permutation(221).Replace("-", ""), FontStyle.Bold, OutputMainVariablesColours, Control.DefaultBackColor, 0, RegexOptions.None)

        ' Workspace label 67 is styled even though this analysis writes nothing to the workspace.
        ColouriseRTB(Me.rtbWorkspace, Me.strLanguage_Permutation(67), FontStyle.Bold, OutputMainVariablesColours, Control.DefaultBackColor, 0, RegexOptions.None)
    End Sub
End Class
