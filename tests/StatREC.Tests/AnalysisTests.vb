Imports System.Text.RegularExpressions

''' <summary>
''' The other analyses of the workspace and their graphs, on the data of PredictionModelsTests:
''' ModC (column 5) is clearly worse than ModA (3); Skew (8) is larger where Level2 (6) is 1;
''' Skew3 (9) is larger where Level3 (7) is 2.
''' </summary>
Public Class AnalysisTests
    ''' <summary>
    ''' The selection is set before the click so the load button acts on the item at Index; tests
    ''' pass the column position of the data set, for example 3 for ModA and 5 for ModC.
    ''' </summary>
    Private Shared Sub Pick(ByVal List As ListBox, ByVal Index As Integer, ByVal Load As Button)
        List.SelectedIndex = Index
        Load.PerformClick()
    End Sub

    ''' <summary>
    ''' Looks up the workspace's language string number Label, puts Model in place of its {ArErrors}
    ''' placeholder, and returns the number that follows that text in the output via
    ''' PredictionModelsTests.ValueAfter. With the default empty Model the placeholder is simply
    ''' removed.
    ''' </summary>
    Private Shared Function Value(ByVal ws As frmPermutation, ByVal Label As Integer, Optional ByVal Model As String = "") As Double
        Return PredictionModelsTests.ValueAfter(ws.rtbOutput.Text, ws.strLanguage_Permutation(Label).Replace("{ArErrors}", Model))
    End Function

    ''' <summary> Clicks a REC graph item, typing the x-axis label and its upper limit when asked; True when it plotted. </summary>
    Private Shared Function PlotsWithLimit(ByVal Ui As Ui, ByVal Item As ToolStripMenuItem, ByVal Limit As String) As Boolean
        ' Both answers are registered before Plots clicks the item, so they are ready when the
        ' prompts appear during the click: "MRE" answers the first prompt and Limit the second.
        PredictionModelsTests.Type(Ui, "MRE")
        PredictionModelsTests.Type(Ui, Limit)
        Return PredictionModelsTests.Plots(Ui, Item)
    End Function

    ''' <summary> Clicks the analysis item; every window it opens must have been expected. </summary>
    Private Shared Sub Run(ByVal Ui As Ui, ByVal Item As ToolStripMenuItem)
        ' Every window the click opens needs an answer registered beforehand with Ui.Dialog or
        ' Ui.Message. WaitForAnswers lets the click use them, and any window that had no matching
        ' answer lands in Ui.Unexpected and fails the test here.
        Item.PerformClick()
        Ui.WaitForAnswers()
        Assert.Empty(Ui.Unexpected)
    End Sub

    ''' <summary>
    ''' The answer is registered before Run clicks the menu item: column 3 (ModA) goes into the
    ''' prediction-model slot and column 5 (ModC) into the mean-model slot, with 99 replicates.
    ''' </summary>
    <Fact>
    Public Sub ComparisonWithTheMeanModelFindsAWorseMeanModelAndPlots()
        Using Ui As New Ui
            Dim ws As frmPermutation = OpenWorkspace(PredictionModelsTests.Dataset())
            Ui.Dialog(Of frmMeanModelPermutationDialog)(Sub(f)
                                                            Pick(f.lsbVariables, 3, f.btnLoadLocalErrorsPredictionModel)
                                                            Pick(f.lsbVariables, 5, f.btnLoadLocalErrorsMeanModel)
                                                            f.txtReplicates.Text = "99"
                                                            f.btnOK.PerformClick()
                                                        End Sub)
            Run(Ui, ws.mniComparisonWithMeanModel)

            ' PermutationState records which analysis ran last. Each test here expects its own
            ' value: 1, 3, 4, 5 or 6, 7, 8 and 9.
            Assert.Equal(1, ws.PermutationState)
            ' ModA is 0.05 i for projects 1 to 20, so its mean is 0.05 × 10.5 = 0.525. The check
            ' compares to 9 decimal places.
            Assert.Equal(0.525, Value(ws, 119, "ModA"), 9)
            Assert.Equal(3.05, Value(ws, 126), 9)
            Assert.Equal(1.0, Value(ws, 128))
            ' ModC is clearly worse, so each of these three values must fall between 0 and 0.05,
            ' even with only 99 replicates.
            Assert.InRange(Value(ws, 129), 0.0, 0.05)
            Assert.InRange(Value(ws, 130), 0.0, 0.05)
            Assert.InRange(Value(ws, 131), 0.0, 0.05)
            ' Splitting on tabs gives 99 fields, one per replicate typed in the dialog; 99 fields
            ' need 98 tabs.
            Assert.Equal(99, ws.rtbWorkspace.Text.Split({vbTab}, StringSplitOptions.None).Length)

            ' The distribution graph needs no prompt answers. The two answers typed next are used
            ' by the REC Curves prompts.
            Assert.True(PredictionModelsTests.Plots(Ui, ws.mniMeanModelPermutationDistr), "Permutation Distribution")
            PredictionModelsTests.Type(Ui, "0", "2")
            Assert.True(PredictionModelsTests.Plots(Ui, ws.mniMeanModelRECCurves), "REC Curves")
            PredictionModelsTests.Done(Ui, ws)
        End Using
    End Sub

    ''' <summary>
    ''' Skew (column 8) holds the errors and Level2 (column 6) holds the two groups compared.
    ''' </summary>
    <Fact>
    Public Sub OverUnderEstimationsCompareTheTwoGroupsAndPlot()
        Using Ui As New Ui
            Dim ws As frmPermutation = OpenWorkspace(PredictionModelsTests.Dataset())
            Ui.Dialog(Of frmOverUnderEstimationDialog)(Sub(f)
                                                           Pick(f.lsbVariables, 8, f.btnLoadLocalErrors)
                                                           Pick(f.lsbVariables, 6, f.btnLoadOverUnderEstimation)
                                                           f.txtReplicates.Text = "99"
                                                           f.btnOK.PerformClick()
                                                       End Sub)
            Run(Ui, ws.mniOverUnderEstimation)

            Assert.Equal(3, ws.PermutationState)
            ' The 20 projects split ten and ten between the two levels of Level2, and both values
            ' are expected to be 10.
            Assert.Equal(10.0, Value(ws, 98))
            Assert.Equal(10.0, Value(ws, 101))
            Assert.Equal(1.0, Value(ws, 113))
            Assert.InRange(Value(ws, 114), 0.0, 0.05)
            Assert.InRange(Value(ws, 115), 0.0, 0.05)
            Assert.InRange(Value(ws, 116), 0.0, 0.05)

            Assert.True(PredictionModelsTests.Plots(Ui, ws.mniOverUnderEstimationPermutationDistr), "Permutation Distribution")
            ' The REC graph here takes "0" and "3", a wider range than the mean-model test's "0"
            ' and "2".
            PredictionModelsTests.Type(Ui, "0", "3")
            Assert.True(PredictionModelsTests.Plots(Ui, ws.mniOverUnderEstimationRECCurves), "REC Curves")
            PredictionModelsTests.Done(Ui, ws)
        End Using
    End Sub

    <Fact>
    Public Sub FactorWithTwoLevelsSplitsTheProjectsAndPlots()
        Using Ui As New Ui
            Dim ws As frmPermutation = OpenWorkspace(PredictionModelsTests.Dataset())
            Ui.Dialog(Of frmFactorAffectingCostDialog)(Sub(f)
                                                           ' The same Skew and Level2 columns as the over/under
                                                           ' test are used, but here Level2 is loaded as the
                                                           ' factor.
                                                           Pick(f.lsbVariables, 8, f.btnLoadLocalErrors)
                                                           Pick(f.lsbVariables, 6, f.btnLoadFactor)
                                                           f.txtReplicates.Text = "99"
                                                           f.btnOK.PerformClick()
                                                       End Sub)
            Run(Ui, ws.mniFactorsAffectingCost)

            Assert.Equal(4, ws.PermutationState)
            ' Level 0 holds the even projects (0.1, 0.2, ...), level 1 the odd ones plus 2.
            Assert.Contains("0.1" & vbTab & "0.2", ws.rtbOutput.Text)
            Assert.Contains("2.05" & vbTab & "2.15", ws.rtbOutput.Text)
            ' A value of 1.0 followed by three values of at most 0.05 is the same pattern as in
            ' the other permutation tests.
            Assert.Equal(1.0, Value(ws, 169))
            Assert.InRange(Value(ws, 170), 0.0, 0.05)
            Assert.InRange(Value(ws, 171), 0.0, 0.05)
            Assert.InRange(Value(ws, 172), 0.0, 0.05)

            Assert.True(PredictionModelsTests.Plots(Ui, ws.mniFactorAffectingCostPermutationDistribution), "Permutation Distribution")
            PredictionModelsTests.Type(Ui, "0", "3")
            Assert.True(PredictionModelsTests.Plots(Ui, ws.mniFactorAffectingCostRECCurves), "REC Curves")
            PredictionModelsTests.Done(Ui, ws)
        End Using
    End Sub

    ''' <summary> The small and the large half of the projects by Actual, ModA against ModC. </summary>
    <Fact>
    Public Sub PartialComparisonForSmallAndLargeProjectsAndPlots()
        Using Ui As New Ui
            Dim ws As frmPermutation = OpenWorkspace(PredictionModelsTests.Dataset())
            ' Its Ctrl+C shortcut opens the Partial Comparison menu at the two variants.
            ws.mniPartialComparison.PerformClick()
            ' Clicking the item opens its submenu instead of running an analysis. The Actions menu
            ' is then closed so that the variant items are clicked with no menu left open.
            Assert.True(ws.mniPartialComparison.DropDown.Visible)
            ws.mniActionsMenu.HideDropDown()
            ' The small projects run first and the large ones second, and each run is followed by
            ' its own plots.
            For Each Item As ToolStripMenuItem In {ws.mniPartialComparisonForSmallProjects, ws.mniPartialComparisonForHighProjects}
                Dim Small As Boolean = Item Is ws.mniPartialComparisonForSmallProjects
                ' The large projects are compared under a comma culture, where the quantile is 0,5.
                Dim Compare As Action = Sub()
                                            Ui.Dialog(Of frmPartialComparisonDialog)(Sub(f)
                                                                                         ' Column 1 (Actual) splits the projects, and ModA
                                                                                         ' (3) is compared with ModC (5).
                                                                                         Pick(f.lsbVariables, 1, f.btnLoadIndicatorVariable)
                                                                                         Pick(f.lsbVariables, 3, f.btnLoadLocalErrors1)
                                                                                         Pick(f.lsbVariables, 5, f.btnLoadLocalErrors2)
                                                                                         ' The quantile is typed with a comma only for the
                                                                                         ' large run, which runs under the comma culture.
                                                                                         f.txtPercentileValue.Text = If(Small, "0.5", "0,5")
                                                                                         f.txtReplicates.Text = "99"
                                                                                         f.btnOK.PerformClick()
                                                                                     End Sub)
                                            Run(Ui, Item)

                                            ' The small run sets state 5 and the large run sets 6.
                                            ' The value checked next comes from label 161 or 166,
                                            ' one for each variant.
                                            Assert.Equal(If(Small, 5, 6), ws.PermutationState)
                                            ' Each half of the 20 projects holds 10 of them.
                                            Assert.Equal(10.0, Value(ws, If(Small, 161, 166)))
                                            ' ModA is 0.05 i and ModC 2 ModA + 2: means of projects 1-10 or 11-20.
                                            Assert.Matches(If(Small, "Mean\s+0[.,]275\s+2[.,]55", "Mean\s+0[.,]775\s+3[.,]55"), ws.rtbOutput.Text)
                                            Assert.Equal(1.0, Value(ws, 162))
                                            Assert.InRange(Value(ws, 163), 0.0, 0.05)
                                            Assert.InRange(Value(ws, 164), 0.0, 0.05)
                                            Assert.InRange(Value(ws, 165), 0.0, 0.05)
                                        End Sub
                ' Only the large-project run is wrapped in InCommaCulture.
                If Small Then Compare() Else InCommaCulture(Compare)

                Assert.True(PredictionModelsTests.Plots(Ui, ws.mniPartialComparisonPermutationDistribution), "Permutation Distribution")
                ' The REC graph is answered with "MRE" and an upper limit of 4.
                Assert.True(PlotsWithLimit(Ui, ws.mniPartialComparisonPartialRECCurves, "4"), "Partial REC Curves")
            Next
            PredictionModelsTests.Done(Ui, ws)
        End Using
    End Sub

    ''' <summary>
    ''' A cancelled dialog unlocks no graph. ModA is then chosen in the combo box after ModC was
    ''' loaded and reset, and at the end loaded again under a comma culture.
    ''' </summary>
    <Fact>
    Public Sub BootstrapIntervalContainsTheSampleMeanAndPlots()
        Using Ui As New Ui
            Dim ws As frmPermutation = OpenWorkspace(PredictionModelsTests.Dataset())
            ' The cancel answer is used by the first click; after it, the state must not be the
            ' bootstrap value 7.
            Ui.Dialog(Of frmBootstrapDialog)(Sub(f) f.btnCancel.PerformClick())
            Run(Ui, ws.mniBootstrapConfidenceIntervals)
            Assert.NotEqual(7, ws.PermutationState)

            ' The first showing loads ModC (column 5) and then resets. The second showing picks
            ' index 3 of the combo box, which the class summary gives as ModA.
            Ui.Dialog(Of frmBootstrapDialog)(Sub(f)
                                                 Pick(f.lsbFromVariables, 5, f.btnLoadVariables)
                                                 f.btnReset.PerformClick()
                                             End Sub)
            Ui.Dialog(Of frmBootstrapDialog)(Sub(f)
                                                 f.cbLocalErrors.SelectedIndex = 3
                                                 f.txtConfidenceLevel.Text = "0.95"
                                                 f.txtBootstrapSamples.Text = "200"
                                                 f.btnOK.PerformClick()
                                             End Sub)
            Run(Ui, ws.mniBootstrapConfidenceIntervals)

            ' The interval must contain ModA's mean of 0.525, and its lower bound must be strictly
            ' below its upper bound.
            Assert.Equal(7, ws.PermutationState)
            Assert.Equal(0.525, Value(ws, 24), 9)
            Assert.InRange(0.525, Value(ws, 33), Value(ws, 34))
            Assert.True(Value(ws, 33) < Value(ws, 34))

            Assert.True(PredictionModelsTests.Plots(Ui, ws.mniBootstrapDistribution), "Bootstrap Distribution")
            ' Three answers are registered for the REC graph: "MRE" first, then "0" and "1".
            PredictionModelsTests.Type(Ui, "MRE")
            PredictionModelsTests.Type(Ui, "0", "1")
            Assert.True(PredictionModelsTests.Plots(Ui, ws.mniRECBootstrapConfidenceIntervals), "REC with Confidence Intervals")

            ' This run loads column 3 (ModA) straight from the list and types the confidence level
            ' with a comma, so it must give the same mean and an interval that still contains it.
            InCommaCulture(Sub()
                               Ui.Dialog(Of frmBootstrapDialog)(Sub(f)
                                                                    Pick(f.lsbFromVariables, 3, f.btnLoadVariables)
                                                                    f.txtConfidenceLevel.Text = "0,95"
                                                                    f.txtBootstrapSamples.Text = "200"
                                                                    f.btnOK.PerformClick()
                                                                End Sub)
                               Run(Ui, ws.mniBootstrapConfidenceIntervals)
                               Assert.Equal(0.525, Value(ws, 24), 9)
                               Assert.InRange(0.525, Value(ws, 33), Value(ws, 34))
                           End Sub)
            PredictionModelsTests.Done(Ui, ws)
        End Using
    End Sub

    ''' <summary> The other cell of the row of the cluster table ("i) a b") whose cell KeyColumn (1 or 2) is Key. </summary>
    Private Shared Function Cell(ByVal ws As frmPermutation, ByVal Key As String, ByVal KeyColumn As Integer) As String
        ' The multiline pattern matches rows such as "2) a ModC": a number, a closing parenthesis
        ' and two cells. 3 - KeyColumn picks the other group, so Cell(ws, "ModC", 2) returns "a".
        ' When no row matches, the result is an empty string, which the tests reject with
        ' NotEqual("").
        For Each m As Match In Regex.Matches(ws.rtbOutput.Text, "(?m)^\d+\)\s+(\S+)\s+(\S+)\s*$")
            If m.Groups(KeyColumn).Value = Key Then Return m.Groups(3 - KeyColumn).Value
        Next
        Return ""
    End Function

    ''' <summary> Answers the next Scott-Knott dialog with ModA, ModB and ModC at this confidence level. </summary>
    Private Shared Sub ChooseThreeModels(ByVal Ui As Ui, ByVal Level As String)
        ' Columns 3, 4 and 5 are selected together, so a single click on the load button moves all
        ' three models.
        Ui.Dialog(Of frmScottKnottDialog)(Sub(f)
                                              ' Multi-selection is used here, not Pick, because
                                              ' Pick's SelectedIndex would leave only one item
                                              ' selected.
                                              For Each Index As Integer In {3, 4, 5}
                                                  f.lsbFromVariables.SetSelected(Index, True)
                                              Next
                                              f.btnLoadVariables.PerformClick()
                                              f.txtConfidenceLevel.Text = Level
                                              f.cbBlomTransformation.SelectedIndex = 1
                                              f.btnOK.PerformClick()
                                          End Sub)
    End Sub

    ''' <summary> ModA and ModB have the same errors, ModC is clearly worse: two clusters. </summary>
    <Fact>
    Public Sub ScottKnottPutsTheWorseModelInItsOwnClusterAndPlots()
        Using Ui As New Ui
            Dim ws As frmPermutation = OpenWorkspace(PredictionModelsTests.Dataset())
            ' This first showing loads ModA and ModB and then resets. The next registered answer,
            ' ChooseThreeModels, makes the real choice.
            Ui.Dialog(Of frmScottKnottDialog)(Sub(f)
                                                  f.lsbFromVariables.SetSelected(3, True)
                                                  Pick(f.lsbFromVariables, 4, f.btnLoadVariables)
                                                  f.btnReset.PerformClick()
                                              End Sub)
            ChooseThreeModels(Ui, "0.95")
            Run(Ui, ws.mniScottKnott)

            Assert.Equal(8, ws.PermutationState)
            ' In this table the model name is in the second cell, so its key column is 2 and the
            ' cluster label comes back from the first cell.
            Dim a As String = Cell(ws, "ModA", 2), b As String = Cell(ws, "ModB", 2), c As String = Cell(ws, "ModC", 2)
            Assert.NotEqual("", a)
            ' ModA and ModB get the same label, and ModC gets a different one: two clusters.
            Assert.Equal(a, b)
            Assert.NotEqual(a, c)
            Assert.InRange(Value(ws, 135), 0.0, 0.05)

            ' The clusters graph takes a limit of 4, and the prediction-models graph takes 0.
            Assert.True(PlotsWithLimit(Ui, ws.mniScottKnottClustersRECCurves, "4"), "Clusters")
            Assert.True(PlotsWithLimit(Ui, ws.mniScottKnottPredictionModelsRECCurves, "0"), "Prediction Models")

            ' Under a comma culture at confidence level 0.2, the normality p-value (0.78) is below
            ' the significance level 0.8.
            InCommaCulture(Sub()
                               ChooseThreeModels(Ui, "0,2")
                               Run(Ui, ws.mniScottKnott)
                           End Sub)
            Assert.Equal(8, ws.PermutationState)
            ' pValueShapiro is read from the R session after the run and must lie between 0.05 and
            ' 0.8. Language string 144 must then appear in the output.
            Assert.InRange(Rdo.Evaluate("pValueShapiro").AsNumeric.First, 0.05, 0.8)
            Assert.Contains(ws.strLanguage_Permutation(144), ws.rtbOutput.Text)
            PredictionModelsTests.Done(Ui, ws)
        End Using
    End Sub

    ''' <summary> Skew3 is larger at level 2 of Level3: levels 0 and 1 share a cluster. </summary>
    <Fact>
    Public Sub ScottKnottForAFactorClustersItsThreeLevelsAndPlots()
        Using Ui As New Ui
            Dim ws As frmPermutation = OpenWorkspace(PredictionModelsTests.Dataset())
            Ui.Dialog(Of frmSKFactorAffectingCostDialog)(Sub(f)
                                                             ' Skew3 (column 9) holds the errors, and Level3
                                                             ' (column 7) is loaded through the predictions
                                                             ' button.
                                                             Pick(f.lsbVariables, 9, f.btnLoadLocalErrors)
                                                             Pick(f.lsbVariables, 7, f.btnLoadPredictions)
                                                             f.txtConfidenceLevel.Text = "0.95"
                                                             f.cbBlomTransformation.SelectedIndex = 1
                                                             f.btnOK.PerformClick()
                                                         End Sub)
            Run(Ui, ws.mniSKFactorsAffectingCost)

            Assert.Equal(9, ws.PermutationState)
            ' In this table the factor level is in the first cell, so the key column is 1 and the
            ' cluster label comes from the second cell.
            Dim l0 As String = Cell(ws, "0", 1), l1 As String = Cell(ws, "1", 1), l2 As String = Cell(ws, "2", 1)
            Assert.NotEqual("", l0)
            ' Levels 0 and 1 share a cluster, and level 2 is in a different one.
            Assert.Equal(l0, l1)
            Assert.NotEqual(l0, l2)
            Assert.InRange(Value(ws, 150), 0.0, 0.05)

            Assert.True(PlotsWithLimit(Ui, ws.mniSKFactorsAffectingCostClustersGraph, "4"), "Clusters")
            Assert.True(PlotsWithLimit(Ui, ws.mniSKFactorsAffectingCostMultipleFactorLevelsGraph, "0"), "Factor levels")

            ' Under a comma culture at confidence level 0.5, the normality p-value (0.33) is below
            ' the significance level 0.5.
            InCommaCulture(Sub()
                               Ui.Dialog(Of frmSKFactorAffectingCostDialog)(Sub(f)
                                                                                Pick(f.lsbVariables, 9, f.btnLoadLocalErrors)
                                                                                Pick(f.lsbVariables, 7, f.btnLoadPredictions)
                                                                                f.txtConfidenceLevel.Text = "0,5"
                                                                                f.cbBlomTransformation.SelectedIndex = 1
                                                                                f.btnOK.PerformClick()
                                                                            End Sub)
                               Run(Ui, ws.mniSKFactorsAffectingCost)
                           End Sub)
            Assert.Equal(9, ws.PermutationState)
            ' At confidence level 0,5 the p-value must lie between 0.05 and 0.5, and language
            ' string 154 must appear in the output.
            Assert.InRange(Rdo.Evaluate("pValueShapiro").AsNumeric.First, 0.05, 0.5)
            Assert.Contains(ws.strLanguage_Permutation(154), ws.rtbOutput.Text)
            PredictionModelsTests.Done(Ui, ws)
        End Using
    End Sub

    ''' <summary> R failing inside a job writes a crash file (and shows frmCrashLog); the workspace stays usable. </summary>
    <Fact>
    Public Sub AFailureInsideAJobWritesACrashFileAndShowsTheCrashLog()
        Using Ui As New Ui
            Dim ws As frmPermutation = OpenWorkspace(PredictionModelsTests.Dataset())
            ' The crash files are counted first so that the checks below measure only the crashes
            ' this test causes.
            Dim Crashes As Integer = PredictionModelsTests.CrashCount()
            Dim Info As String = ""
            Ui.Dialog(Of frmMeanModelPermutationDialog)(Sub(f)
                                                            Pick(f.lsbVariables, 3, f.btnLoadLocalErrorsPredictionModel)
                                                            Pick(f.lsbVariables, 5, f.btnLoadLocalErrorsMeanModel)
                                                            f.txtReplicates.Text = "99"
                                                            f.btnOK.PerformClick()
                                                        End Sub)
            ' The crash-log answer keeps the label's text for the assertion and closes the window.
            Ui.Dialog(Of frmCrashLog)(Sub(f)
                                          Info = f.lblInfo.Text
                                          f.Close()
                                      End Sub)
            ' The test defines wilcox.test in the R session so that the call fails. The Finally
            ' block removes it again even if Run throws, so later code sees the normal function.
            Rdo.Evaluate("wilcox.test <- function(...) stop('R failed on purpose')")
            Try
                Run(Ui, ws.mniComparisonWithMeanModel)
            Finally
                Rdo.Evaluate("rm(wilcox.test)")
            End Try
            Assert.Contains("on purpose", Info)
            ' The comparison run adds exactly one crash file, and the permutation menu stays
            ' enabled.
            Assert.Equal(Crashes + 1, PredictionModelsTests.CrashCount())
            Assert.True(ws.mnuPermutation.Enabled)

            ' Scott-Knott failing again after the offer to install its libraries is caught too.
            ChooseThreeModels(Ui, "0.95")
            Ui.Message(DialogResult.Yes)
            ChooseThreeModels(Ui, "0.95")
            ' aov is masked in the R session the same way as wilcox.test above, and removed in the
            ' Finally block.
            Rdo.Evaluate("aov <- function(...) stop('R failed on purpose')")
            Try
                Run(Ui, ws.mniScottKnott)
            Finally
                Rdo.Evaluate("rm(aov)")
            End Try
            Assert.Equal(Crashes + 3, PredictionModelsTests.CrashCount())
            Assert.True(ws.mnuPermutation.Enabled)
            PredictionModelsTests.Done(Ui, ws)
        End Using
    End Sub
End Class
