' Runs two clustering analyses on the loaded grid data and turns each result into a formatted text
' report in rtbOutput. One analysis takes several dataset columns; the other takes an error column
' and a factor column. Both call an R-backed function and colour the report afterwards.
' PermutationState links the parts: it is -1 while a run is in progress, 8 after the column
' analysis and 9 after the factor analysis, and each graph menu handler runs its R script only
' when the matching value is set. The remaining helpers reset shared permutation state, clean up
' after a cancelled run, colour rich text by regex, and commit grid edits.
Option Explicit On
Imports System.Text.RegularExpressions
Imports StatREC.modGlobal
Imports StatREC.modCommon
Imports StatREC.modDeclarations
Imports StatREC.modMath
Imports StatREC.modFunctions

Partial Public Class frmPermutation
    Inherits System.Windows.Forms.Form


#Region "Scott Knott - Actual SubMenu"
    ''' <summary>
    ''' Runs the multi-column analysis end to end. It needs at least one column and more than one
    ''' grid row, otherwise it shows a warning. It collects settings from a modal dialog, calls
    ''' R_Func_ScottKnott, builds the report in a StringBuilder, shows it, and then colours it.
    ''' </summary>
    Private Sub ScottKnottActualSub()
        If dgvData.ColumnCount > 0 AndAlso dgvData.RowCount > 1 Then
            Dim frmSKDialog As New frmScottKnottDialog
            With frmSKDialog
                .Text = RemMniHotLetter(mniScottKnott)
                .frm = Me

                ' The dialog opens with the grid's currently selected columns already picked,
                ' because their indexes are passed to it.
                If dgvData.SelectedColumns.Count > 0 Then
                    Dim i As Integer = 0
                    Do While i <= dgvData.SelectedColumns.Count - 1
                        .IndexesToBeSelectedByDefault.Add(dgvData.SelectedColumns(i).Index)
                        i = i + 1
                    Loop
                End If

                ' If the dialog is cancelled, the sub exits before PermutationState or the output
                ' boxes are touched, so an earlier result stays usable by the graph menus.
                If Not .ShowDialog() = Windows.Forms.DialogResult.OK Then
                    Exit Sub
                End If
            End With

            ' -1 makes both graph handlers refuse while the run is in progress. The value becomes
            ' 8 only when execution reaches the end of this block.
            PermutationState = -1
            Dim timebegin As Date = My.Computer.Clock.LocalTime
            DisableFormTemporarily()

            rtbOutput.Text = "" : rtbWorkspace.Text = ""
            ' Combo positions are shifted down by one, so the first entry passes -1 and the third
            ' entry (index 2) passes 1.
            Dim i_BlomTransform As Integer = frmSKDialog.cbBlomTransformation.SelectedIndex - 1
            ' CDbl parses the text with the current culture. Text that is not a number throws
            ' here, after the form has already been disabled.
            Dim d_ConfidenceLevel As Double = CDbl(frmSKDialog.txtConfidenceLevel.Text)
            Dim SelectedIndexes As List(Of Integer) = frmSKDialog.lstSelectedColumnIndexes

            ' If the call leaves dClusters empty, the loop below adds nothing and the table has
            ' only its header row.
            Dim dClusters() As Double = {}
            ' Both arrays start empty. The loop below reads them back after the call, index by
            ' index, so the call must fill ScottKnottVariablesNames at least as long as dClusters.
            ScottKnottVariablesNames = {}

            ' The code reads lResults at indexes 0 to 4, so the call must return at least five
            ' values.
            Dim lResults As List(Of Double) = R_Func_ScottKnott(dtVariables, SelectedIndexes, i_BlomTransform, _
                                                                  d_ConfidenceLevel, dClusters, ScottKnottVariablesNames)

            Dim stbScottKnott As New System.Text.StringBuilder()
            stbScottKnott.AppendLine(strLanguage_Permutation(228))
            stbScottKnott.AppendLine(strLanguage_Permutation(229))
            stbScottKnott.AppendLine()

            ' Each of the four figures is rounded to MaxRoundNum decimal places before its label
            ' is appended.
            stbScottKnott.AppendLine(strLanguage_Permutation(135) & Math.Round(lResults(0), MaxRoundNum))
            stbScottKnott.AppendLine(strLanguage_Permutation(136) & Math.Round(lResults(1), MaxRoundNum))
            stbScottKnott.AppendLine(strLanguage_Permutation(137) & Math.Round(lResults(2), MaxRoundNum))
            stbScottKnott.AppendLine(strLanguage_Permutation(138) & Math.Round(lResults(3), MaxRoundNum))
            stbScottKnott.AppendLine()

            stbScottKnott.AppendLine(strLanguage_Permutation(230))
            stbScottKnott.AppendLine()

            stbScottKnott.AppendLine(strLanguage_Permutation(140))
            stbScottKnott.AppendLine()

            ' The column width is MaxTextSize unless a header is longer. The two checks pick the
            ' longer header. For example, with MaxTextSize 10 and headers of length 12 and 8, the
            ' first check sets 12 and the second does not fire. With equal lengths of 14, both
            ' checks fire and both set 14.
            Dim i_MaxSize As Integer = MaxTextSize

            If strLanguage_Permutation(142).Length > i_MaxSize AndAlso _
                strLanguage_Permutation(142).Length >= strLanguage_Permutation(143).Length Then
                i_MaxSize = strLanguage_Permutation(142).Length
            End If
            If strLanguage_Permutation(143).Length > i_MaxSize AndAlso _
                strLanguage_Permutation(143).Length >= strLanguage_Permutation(142).Length Then
                i_MaxSize = strLanguage_Permutation(143).Length
            End If

            ' The first column is as wide as the digit count of the cluster total plus one, so the
            ' ")" fits. With 12 clusters that is "12".Length + 1 = 3, enough for "11)".
            stbScottKnott.AppendLine(SpaceAString("", dClusters.Length.ToString.Length + 1, "None") & " " & _
                                    SpaceAString(strLanguage_Permutation(142), i_MaxSize, "Right") & " " & _
                                    SpaceAString(strLanguage_Permutation(143), i_MaxSize, "Right"))

            ' Rows are numbered from 0. ScottKnottVariablesNames is indexed in step with
            ' dClusters.
            For i As Integer = 0 To dClusters.Length - 1
                stbScottKnott.AppendLine(SpaceAString(i & ")", dClusters.Length.ToString.Length + 1, "None") & " " & _
                                    SpaceAString(dClusters(i).ToString, i_MaxSize, "Right") & " " & _
                                    SpaceAString(ScottKnottVariablesNames(i), i_MaxSize, "Right"))
            Next

            ' The verdict compares with the significance level of the dialog's confidence level.
            If lResults(4) < 1 - d_ConfidenceLevel Then
                ' For example, with confidence 0.95 and lResults(4) = 0.03, 0.03 < 0.05, so this
                ' line is written. A value of 0.05 or more takes the Else branch.
                stbScottKnott.AppendLine(strLanguage_Permutation(144))
            Else
                stbScottKnott.AppendLine(strLanguage_Permutation(145))
            End If

            stbScottKnott.AppendLine()

            ' The elapsed time is measured from timebegin, which was captured before the form was
            ' disabled.
            stbScottKnott.AppendLine(GetTimeDifference(timebegin, My.Computer.Clock.LocalTime, "Default"))

            rtbOutput.Text = "" : rtbOutput.Text = stbScottKnott.ToString

            rtbWorkspace.Text = ""

            ' Setting 8 unlocks mniScottKnottClustersRECCurves and
            ' mniScottKnottPredictionModelsRECCurves.
            PermutationState = 8
            ReEnableForm()

            ' Colouring must follow the assignment to rtbOutput.Text, because it searches that
            ' text and would find nothing earlier.
            ColouriseScottKnottForMultipleComparisons()
        Else
            ' This warning is shown when the grid has no columns or too few rows.
            MsgBox(strLanguage_Permutation(117), MsgBoxStyle.Exclamation)
        End If
    End Sub
#End Region

#Region "Multiple Comparisons - RECcurves"
    ''' <summary>
    ''' Runs the cluster graph script only after a completed column analysis (state 8). It asks
    ''' first for the axis label and then for the axis limit. Cancelling either prompt stops without
    ''' running the script. The array passes alternating placeholder and value pairs to RSource.
    ''' </summary>
    Private Sub mniScottKnottClustersRECCurves_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mniScottKnottClustersRECCurves.Click
        If PermutationState <> 8 Then
            MsgBox(strLanguage_Permutation(17).Replace("{PermutationTest}", RemMniHotLetter(mniScottKnott)), MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        Dim xLabelText As String = ""
        If Not TypeBox(strLanguage_Permutation(147), xLabelText, False, RemMniHotLetter(mniScottKnott), False, False, -1D, -1D, False, False, False, 0, 0, True) Then Exit Sub

        Dim xLimEnd As Decimal = 0
        If Not TypeBox(strLanguage_Permutation(146), xLimEnd, RemMniHotLetter(mniScottKnott), -1D, -1D, 0, 0, True) Then Exit Sub

        RSource(strFunctions & "Scott Knott Algorithm\[Main Graph] Graph for Clusters of ScottKnott Algorithm.r", -1, {"{xLabelText}", xLabelText, "{xLimEnd}", xLimEnd.ToString}, True)
    End Sub

    ''' <summary>
    ''' Uses the same gate and the same two prompts as the cluster graph, but sources the script for
    ''' the multiple prediction models graph.
    ''' </summary>
    Private Sub mniScottKnottPredictionModelsRECCurves_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mniScottKnottPredictionModelsRECCurves.Click
        If PermutationState <> 8 Then
            MsgBox(strLanguage_Permutation(17).Replace("{PermutationTest}", RemMniHotLetter(mniScottKnott)), MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        Dim xLabelText As String = ""
        If Not TypeBox(strLanguage_Permutation(147), xLabelText, False, RemMniHotLetter(mniScottKnott), False, False, -1D, -1D, False, False, False, 0, 0, True) Then Exit Sub

        Dim xLimEnd As Decimal = 0
        If Not TypeBox(strLanguage_Permutation(146), xLimEnd, RemMniHotLetter(mniScottKnott), -1D, -1D, 0, 0, True) Then Exit Sub

        RSource(strFunctions & "Scott Knott Algorithm\[Second Graph] Graph of Multiple Prediction Models.r", -1, {"{xLabelText}", xLabelText, "{xLimEnd}", xLimEnd.ToString}, True)
    End Sub

    ''' <summary>
    ''' Styles the column-analysis report. Each ColouriseRTB call rescans the whole output and
    ''' styles every match of its label, so a label that also appears inside other text gets styled
    ''' there too. Nothing happens when ShowWorkSpaceColoured is False.
    ''' </summary>
    Private Sub ColouriseScottKnottForMultipleComparisons()
        If ShowWorkSpaceColoured = False Then Exit Sub

        ' Labels 139 and 141 are not appended by ScottKnottActualSub, so they change the report
        ' only if their text occurs inside other lines.
        ColouriseRTB(rtbOutput, strLanguage_Permutation(139), FontStyle.Bold, OutputMainVariablesColours, DefaultBackColor)
        ColouriseRTB(rtbOutput, strLanguage_Permutation(141), FontStyle.Bold, OutputMainVariablesColours, DefaultBackColor)

        ColouriseRTB(rtbOutput, strLanguage_Permutation(135), FontStyle.Bold, OutputMainVariablesColours, DefaultBackColor)
        ColouriseRTB(rtbOutput, strLanguage_Permutation(136), FontStyle.Bold, OutputMainVariablesColours, DefaultBackColor)
        ColouriseRTB(rtbOutput, strLanguage_Permutation(137), FontStyle.Bold, OutputMainVariablesColours, DefaultBackColor)
        ColouriseRTB(rtbOutput, strLanguage_Permutation(138), FontStyle.Bold, OutputMainVariablesColours, DefaultBackColor)

        ColouriseRTB(rtbOutput, strLanguage_Permutation(140), FontStyle.Bold, OutputMainVariablesColours, DefaultBackColor)

        ColouriseRTB(rtbOutput, strLanguage_Permutation(142), FontStyle.Regular, OutputMainVariablesColours, DefaultBackColor)
        ColouriseRTB(rtbOutput, strLanguage_Permutation(143), FontStyle.Regular, OutputMainVariablesColours, DefaultBackColor)

        ColouriseRTB(rtbOutput, strLanguage_Permutation(144), FontStyle.Bold, OutputMainVariablesColours, DefaultBackColor)
        ColouriseRTB(rtbOutput, strLanguage_Permutation(145), FontStyle.Bold, OutputMainVariablesColours, DefaultBackColor)

        Dim variable As String
        ' Each name is padded with SpaceAString to MaxTextSize before the search, so the pattern
        ' includes the same padding as a table cell of that width.
        For Each variable In ScottKnottVariablesNames
            ColouriseRTB(rtbOutput, SpaceAString(variable, MaxTextSize, "Right"), _
                         FontStyle.Regular, DatasetHeadersColours, DefaultBackColor)

        Next

        ' The labels are used as regex patterns. Removing "*" stops it from being read as a
        ' quantifier, and the "-" characters are removed before matching.
        ColouriseRTB(rtbOutput, strLanguage_Permutation(228).Replace("*", ""), FontStyle.Bold, OutputMainVariablesColours, DefaultBackColor)
        ColouriseRTB(rtbOutput, strLanguage_Permutation(229).Replace("-", ""), FontStyle.Bold, OutputMainVariablesColours, DefaultBackColor)
        ColouriseRTB(rtbOutput, strLanguage_Permutation(230).Replace("-", ""), FontStyle.Bold, OutputMainVariablesColours, DefaultBackColor)
    End Sub
#End Region

    ''' <summary>
    ''' Runs the factor analysis. It reads an error column and a factor column chosen in a dialog,
    ''' calls R_Func_ScottKnottFactorAffectingCost, and writes a report. Unlike the column analysis,
    ''' it is wrapped in Try. An exception after the state reset leaves PermutationState at -1, so
    ''' the factor graph handlers keep refusing.
    ''' </summary>
    Private Sub mniSKFactorsAffectingCost_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mniSKFactorsAffectingCost.Click
        Try

            If dgvData.ColumnCount > 0 AndAlso dgvData.RowCount > 1 Then
                Dim frmSKDialog As New frmSKFactorAffectingCostDialog
                With frmSKDialog
                    .Text = RemMniHotLetter(mniSKFactorsAffectingCost)
                    .frm = Me

                    If Not .ShowDialog() = Windows.Forms.DialogResult.OK Then
                        Exit Sub
                    End If
                End With

                PermutationState = -1
                Dim timebegin As Date = My.Computer.Clock.LocalTime
                DisableFormTemporarily()

                rtbOutput.Text = "" : rtbWorkspace.Text = ""
                ' Both columns are read from dtVariables by the position selected in the dialog's
                ' combo boxes, not by name.
                Dim LocalErrorArray As Double() = GetColumnAsDoubleArray(dtVariables, frmSKDialog.cbLocalErrors.SelectedIndex, Nothing, False, True)
                Dim VariateArray As Double() = GetColumnAsDoubleArray(dtVariables, frmSKDialog.cbFactorArray.SelectedIndex, Nothing, False, True)
                ' This uses the same one-down shift as the column analysis: the first combo entry
                ' becomes -1.
                Dim i_BlomTransform As Integer = frmSKDialog.cbBlomTransformation.SelectedIndex - 1
                Dim d_ConfidenceLevel As Double = CDbl(frmSKDialog.txtConfidenceLevel.Text)

                Dim dFactorLevels() As Double = {}
                ' Each cluster is turned to text with ToString for the table.
                Dim dFactorClusters() As Double = {}

                ' Only lResults(0) to lResults(2) are read below. dFactorClusters must be at least
                ' as long as dFactorLevels, because both are indexed by the same row counter.
                Dim lResults As List(Of Double) = R_Func_ScottKnottFactorAffectingCost(LocalErrorArray, VariateArray, _
                                                                                    i_BlomTransform, d_ConfidenceLevel, _
                                                                            dFactorLevels, dFactorClusters)

                Dim stbFactorsAffectingCost As New System.Text.StringBuilder()
                stbFactorsAffectingCost.AppendLine(strLanguage_Permutation(231))
                stbFactorsAffectingCost.AppendLine(strLanguage_Permutation(232))
                stbFactorsAffectingCost.AppendLine()

                stbFactorsAffectingCost.AppendLine(strLanguage_Permutation(148))
                stbFactorsAffectingCost.AppendLine(strLanguage_Permutation(149))
                stbFactorsAffectingCost.AppendLine()

                stbFactorsAffectingCost.AppendLine(strLanguage_Permutation(150) & Math.Round(lResults(0), MaxRoundNum))
                stbFactorsAffectingCost.AppendLine()

                stbFactorsAffectingCost.AppendLine(strLanguage_Permutation(233))
                stbFactorsAffectingCost.AppendLine()

                stbFactorsAffectingCost.AppendLine(strLanguage_Permutation(151))
                stbFactorsAffectingCost.AppendLine(strLanguage_Permutation(152) & Math.Round(lResults(1), MaxRoundNum))
                stbFactorsAffectingCost.AppendLine()

                stbFactorsAffectingCost.AppendLine(strLanguage_Permutation(153))
                stbFactorsAffectingCost.AppendLine()

                ' The width rule is the same as in the column report, using headers 156 and 157.
                Dim i_MaxSize As Integer = MaxTextSize
                If strLanguage_Permutation(156).Length > i_MaxSize AndAlso _
                    strLanguage_Permutation(156).Length >= strLanguage_Permutation(157).Length Then
                    i_MaxSize = strLanguage_Permutation(156).Length
                End If
                If strLanguage_Permutation(157).Length > i_MaxSize AndAlso _
                    strLanguage_Permutation(157).Length >= strLanguage_Permutation(156).Length Then
                    i_MaxSize = strLanguage_Permutation(157).Length
                End If

                stbFactorsAffectingCost.AppendLine(SpaceAString("", dFactorLevels.Length.ToString.Length + 1, "None") & " " & _
                                    SpaceAString(strLanguage_Permutation(156), i_MaxSize, "Right") & " " & _
                                    SpaceAString(strLanguage_Permutation(157), i_MaxSize, "Right"))

                ' Each row pairs a factor level with its cluster. Both are turned to text with
                ' ToString and right-padded to i_MaxSize.
                For i As Integer = 0 To dFactorLevels.Length - 1
                    stbFactorsAffectingCost.AppendLine(SpaceAString(i & ")", dFactorLevels.Length.ToString.Length + 1, "None") & " " & _
                                        SpaceAString(dFactorLevels(i).ToString, i_MaxSize, "Right") & " " & _
                                        SpaceAString(dFactorClusters(i).ToString, i_MaxSize, "Right"))
                Next

                ' The verdict again uses the dialog's significance level, here applied to the third
                ' returned value.
                If lResults(2) < 1 - d_ConfidenceLevel Then
                    ' For example, with confidence 0.90 and lResults(2) = 0.02, 0.02 < 0.10, so
                    ' this message is chosen.
                    stbFactorsAffectingCost.AppendLine(strLanguage_Permutation(154))
                Else
                    stbFactorsAffectingCost.AppendLine(strLanguage_Permutation(155))
                End If

                stbFactorsAffectingCost.AppendLine()
                stbFactorsAffectingCost.AppendLine(GetTimeDifference(timebegin, My.Computer.Clock.LocalTime, "Default"))

                rtbOutput.Text = "" : rtbOutput.Text = stbFactorsAffectingCost.ToString

                rtbWorkspace.Text = ""

                ' Setting 9 unlocks the two factor graph handlers below, and it leaves state 8
                ' unset, so the column graphs refuse until that analysis runs again.
                PermutationState = 9
                ReEnableForm()

                ColouriseSKFactorsAffectingCost()
            Else
                MsgBox(strLanguage_Permutation(117), MsgBoxStyle.Exclamation)
            End If
        Catch ex As Exception
            ' The catch restores the controls that a disabled form hides, then records the
            ' exception with CreateCrashFile. ReEnableForm is not called on this path.
            mnuPermutation.Enabled = True
            gbDataSet.Enabled = True
            pbPermutation.Visible = False
            lblPBPermuationText.Visible = False
            CreateCrashFile(ex, True, "", MsgBoxStyle.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Runs the factor cluster graph only in state 9. The prompts and placeholder pairs are the
    ''' same as in the column graph handlers.
    ''' </summary>
    Private Sub mniSKFactorsAffectingCostClustersGraph_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mniSKFactorsAffectingCostClustersGraph.Click
        If PermutationState <> 9 Then
            MsgBox(strLanguage_Permutation(17).Replace("{PermutationTest}", RemMniHotLetter(mniSKFactorsAffectingCost)), MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        Dim xLabelText As String = ""
        If Not TypeBox(strLanguage_Permutation(147), xLabelText, False, RemMniHotLetter(mniSKFactorsAffectingCost), False, False, -1D, -1D, False, False, False, 0, 0, True) Then Exit Sub

        Dim xLimEnd As Decimal = 0
        If Not TypeBox(strLanguage_Permutation(146), xLimEnd, RemMniHotLetter(mniSKFactorsAffectingCost), -1D, -1D, 0, 0, True) Then Exit Sub

        RSource(strFunctions & "Factor affecting cost with Scott Knott Algorithm\[Graph Main] Graph for Clusters of ScottKnott Algorithm for Factor.R", -1, {"{xLabelText}", xLabelText, "{xLimEnd}", xLimEnd.ToString}, True)
    End Sub

    ''' <summary>
    ''' Like the previous handler, but sources the script for the multiple factor levels graph.
    ''' </summary>
    Private Sub mniSKFactorsAffectingCostMultipleFactorLevelsGraph_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mniSKFactorsAffectingCostMultipleFactorLevelsGraph.Click
        If PermutationState <> 9 Then
            MsgBox(strLanguage_Permutation(17).Replace("{PermutationTest}", RemMniHotLetter(mniSKFactorsAffectingCost)), MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        Dim xLabelText As String = ""
        If Not TypeBox(strLanguage_Permutation(147), xLabelText, False, RemMniHotLetter(mniSKFactorsAffectingCost), False, False, -1D, -1D, False, False, False, 0, 0, True) Then Exit Sub

        Dim xLimEnd As Decimal = 0
        If Not TypeBox(strLanguage_Permutation(146), xLimEnd, RemMniHotLetter(mniSKFactorsAffectingCost), -1D, -1D, 0, 0, True) Then Exit Sub

        RSource(strFunctions & "Factor affecting cost with Scott Knott Algorithm\[Graph Second] Graph of Multiple Factor Levels.r", -1, {"{xLabelText}", xLabelText, "{xLimEnd}", xLimEnd.ToString}, True)
    End Sub

    ''' <summary>
    ''' Styles the factor report the same way ColouriseScottKnottForMultipleComparisons styles the
    ''' column report, using this report's own labels.
    ''' </summary>
    Private Sub ColouriseSKFactorsAffectingCost()
        If ShowWorkSpaceColoured = False Then Exit Sub

        ColouriseRTB(rtbOutput, strLanguage_Permutation(148), FontStyle.Bold, OutputMainVariablesColours, DefaultBackColor)
        ColouriseRTB(rtbOutput, strLanguage_Permutation(149), FontStyle.Bold, OutputMainVariablesColours, DefaultBackColor)

        ColouriseRTB(rtbOutput, strLanguage_Permutation(150), FontStyle.Bold, OutputMainVariablesColours, DefaultBackColor)
        ColouriseRTB(rtbOutput, strLanguage_Permutation(151), FontStyle.Bold, OutputMainVariablesColours, DefaultBackColor)
        ColouriseRTB(rtbOutput, strLanguage_Permutation(152), FontStyle.Bold, OutputMainVariablesColours, DefaultBackColor)
        ColouriseRTB(rtbOutput, strLanguage_Permutation(153), FontStyle.Bold, OutputMainVariablesColours, DefaultBackColor)

        ColouriseRTB(rtbOutput, strLanguage_Permutation(156), FontStyle.Regular, OutputMainVariablesColours, DefaultBackColor)
        ColouriseRTB(rtbOutput, strLanguage_Permutation(157), FontStyle.Regular, OutputMainVariablesColours, DefaultBackColor)

        ColouriseRTB(rtbOutput, strLanguage_Permutation(154), FontStyle.Bold, OutputMainVariablesColours, DefaultBackColor)
        ColouriseRTB(rtbOutput, strLanguage_Permutation(155), FontStyle.Bold, OutputMainVariablesColours, DefaultBackColor)

        ColouriseRTB(rtbOutput, strLanguage_Permutation(231).Replace("*", ""), FontStyle.Bold, OutputMainVariablesColours, DefaultBackColor)
        ColouriseRTB(rtbOutput, strLanguage_Permutation(232).Replace("-", ""), FontStyle.Bold, OutputMainVariablesColours, DefaultBackColor)
        ColouriseRTB(rtbOutput, strLanguage_Permutation(233).Replace("-", ""), FontStyle.Bold, OutputMainVariablesColours, DefaultBackColor)
    End Sub

    ''' <summary>
    ''' Prepares shared fields before a permutation run. n_NumberOfErrors counts cells down the
    ''' first selected column, starting at row 0, until it meets a DBNull or empty cell. The method
    ''' therefore expects at least one selected grid column.
    ''' </summary>
    Private Sub InitializeVars()
        n_NumberOfErrors = 0
        While Not IsDBNull(dgvData.Item(dgvData.SelectedColumns(0).Index, n_NumberOfErrors).Value) _
            AndAlso CStr(dgvData.Item(dgvData.SelectedColumns(0).Index, n_NumberOfErrors).Value) <> String.Empty
            n_NumberOfErrors = n_NumberOfErrors + 1
        End While

        ' This is the number of unordered pairs of datasets. For example, DatasetLength 4 gives
        ' 4·3/2 = 6.
        CombinationsCount = NChooseK(DatasetLength, 2)

        SetOutputText("")
        SetWorkspaceText("")

        ' Clears each entry in place, so strMeanMedian keeps its current length.
        For i = 0 To strMeanMedian.Length - 1
            strMeanMedian(i) = ""
        Next

        txtf_Permuted.Text = String.Empty
        txtIndices.Text = String.Empty
        strMaxVerticalDev = String.Empty
        strObservedKS = String.Empty
        txtMeanMedian.Text = String.Empty
        strPvalueREC = String.Empty
        strT_Test_P_Value = String.Empty
        strWilcoxonPValue = String.Empty
        strPermutations = String.Empty
        strMultiColumnPermutations = String.Empty
        strKsPvalue = String.Empty

        ' ReDim without Preserve discards previous contents, giving each array one fresh slot per
        ' dataset.
        ReDim iDatasetColumns(DatasetLength - 1)
        ReDim DatasetNames(DatasetLength - 1)
        ReDim MeanValues(DatasetLength - 1)
        ReDim MedianValues(DatasetLength - 1)
    End Sub

    ''' <summary>
    ''' Acts only after a cancellation. Clearing isCancelledPermutation and isPermutating first
    ''' means the next run does not start in the cancelled state. It then hides every progress bar
    ''' and label before telling the user.
    ''' </summary>
    Private Sub ifCancelReInit()
        If isCancelledPermutation Then
            isCancelledPermutation = False
            isPermutating = False
            SetpbOverallStatus(False)
            SetpbPermutationStatus(False)
            SetlblPBOverallStatus(False)
            SetlblPBOverallTextStatus(False)
            SetlblPBPermuationTextStatus(False)
            SetlblPBPermutationStatus(False)

            MsgBox(strLanguage_Permutation(108), MsgBoxStyle.Exclamation)
        End If
    End Sub

    ''' <summary>
    ''' Shorthand overload that colours with Control.DefaultBackColor as the background.
    ''' </summary>
    Private Sub ColouriseRTB(ByVal rtb As RichTextBox, ByVal ColourizeableText As String, ByVal rtbFontStyle As FontStyle, ByVal rtbColour As Color)
        ColouriseRTB(rtb, ColourizeableText, rtbFontStyle, rtbColour, Control.DefaultBackColor)
    End Sub

    ''' <summary>
    ''' Treats ColourizeableText as a regex pattern, so metacharacters in it act as pattern syntax.
    ''' Each match gets the font, colour and background, and its span is widened or narrowed by
    ''' iLengthDeviation. For example, a 5-character match at index 10 with deviation 2 styles
    ''' characters 10 to 16.
    ''' </summary>
    Private Sub ColouriseRTB(ByVal rtb As RichTextBox, ByVal ColourizeableText As String, _
                             ByVal rtbFontStyle As FontStyle, ByVal rtbColour As Color, _
                             ByVal rtbBackColour As Color, Optional ByVal iLengthDeviation As Integer = 0, _
                             Optional ByVal DefRegexOptions As RegexOptions = RegexOptions.None)
        ' Match indexes are computed on this snapshot. They stay valid because styling changes
        ' only formatting, never the text.
        Dim strText As String = rtb.Text
        Dim fTempFont As Font = New Font(rtb.Font, rtbFontStyle)
        Dim iSelectionStart, iSelectionLength As Integer

        ' The user's caret and selection are saved here and restored after the loop, which moves
        ' the selection onto each match.
        iSelectionStart = rtb.SelectionStart
        iSelectionLength = rtb.SelectionLength

        Dim AllMatches As MatchCollection = Regex.Matches(strText, ColourizeableText, DefRegexOptions)

        For Each Match As Match In AllMatches
            rtb.SelectionStart = Match.Index
            rtb.SelectionLength = Match.Length + iLengthDeviation
            rtb.SelectionFont = fTempFont
            rtb.SelectionColor = rtbColour
            rtb.SelectionBackColor = rtbBackColour
        Next

        rtb.SelectionStart = iSelectionStart
        rtb.SelectionLength = iSelectionLength
    End Sub

    ''' <summary>
    ''' Commits the pending edit to the bound data source every time a cell value changes, so the
    ''' underlying data sees the value at once. When there is no data source, there is nothing to
    ''' commit.
    ''' </summary>
    Private Sub dgvData_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvData.CellValueChanged
        If dgvData.DataSource IsNot Nothing AndAlso dgvData.BindingContext(dgvData.DataSource) IsNot Nothing Then
            dgvData.BindingContext(dgvData.DataSource).EndCurrentEdit()
        End If
    End Sub

    ''' <summary>
    ''' On a right click on a header, records the column index in CurrentColumnIndex, opens
    ''' cmsColumnRen at the cursor, focuses tstxtColumnRen, and commits any pending cell edit.
    ''' </summary>
    Private Sub dgvData_ColumnHeaderMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgvData.ColumnHeaderMouseClick
        If e.Button = Windows.Forms.MouseButtons.Right Then
            CurrentColumnIndex = e.ColumnIndex
            cmsColumnRen.Show(Cursor.Position)
            tstxtColumnRen.Focus()

            If dgvData.BindingContext(dgvData.DataSource) IsNot Nothing Then
                dgvData.BindingContext(dgvData.DataSource).EndCurrentEdit()
            End If
        End If
    End Sub

End Class
