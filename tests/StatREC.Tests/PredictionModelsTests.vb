Imports System.Globalization
Imports System.Text.RegularExpressions

''' <summary>
''' Analysis > Comparison of Prediction Models (the bwPermutation worker) and its four graphs.
''' ModA and ModB hold the same errors in another project order; ModC is 2 ModA + 2, clearly worse.
''' </summary>
Public Class PredictionModelsTests
    ''' <summary> 20 projects; column indexes: Name 0, Actual 1, PredA 2, ModA 3, ModB 4, ModC 5, Level2 6, Level3 7, Skew 8, Skew3 9. </summary>
    Public Shared Function Dataset() As String
        Dim Lines As New List(Of String) From {"Name" & vbTab & "Actual" & vbTab & "PredA" & vbTab & "ModA" & vbTab & "ModB" & vbTab & "ModC" & vbTab & "Level2" & vbTab & "Level3" & vbTab & "Skew" & vbTab & "Skew3"}
        For i As Integer = 1 To 20
            Dim b As Double = 0.05 * i
            Dim Values() As Double = {100 + 10 * i, 100 + 10 * i + ((i Mod 5) - 2) * 10, b, 0.05 * ((i * 7) Mod 20 + 1), 2 * b + 2,
                                      i Mod 2, i Mod 3, b + 2 * (i Mod 2), b + If(i Mod 3 = 2, 2, 0)}
            Lines.Add("P" & i & vbTab & String.Join(vbTab, Values.Select(Function(v) v.ToString(CultureInfo.InvariantCulture))))
        Next
        Return DataFile("models.RecC", Lines.ToArray)
    End Function

    Public Shared Function CrashCount() As Integer
        Return If(IO.Directory.Exists(strCrashFolder), IO.Directory.GetFiles(strCrashFolder).Length, 0)
    End Function

    ''' <summary> The number written after Label in Text. </summary>
    Public Shared Function ValueAfter(ByVal Text As String, ByVal Label As String) As Double
        Dim m As Match = Regex.Match(Text, Regex.Escape(Label) & "\s*(-?[0-9.,E+-]+)")
        Assert.True(m.Success, "No value after """ & Label & """ in:" & vbCrLf & Text)
        Return Double.Parse(m.Groups(1).Value.TrimEnd("."c), CultureInfo.CurrentCulture)
    End Function

    Public Shared Function DevicesOpen() As Boolean
        Return Rdo.Evaluate("length(dev.list())").AsNumeric.First > 0
    End Function

    ''' <summary> Clicks a graph item with R's devices closed first; True when it opened a plot without a crash file. </summary>
    Public Shared Function Plots(ByVal Ui As Ui, ByVal Item As ToolStripMenuItem) As Boolean
        Rdo.Evaluate("graphics.off()")
        Dim Crashes As Integer = CrashCount()
        Item.PerformClick()
        Ui.WaitForAnswers()
        Return DevicesOpen() AndAlso CrashCount() = Crashes
    End Function

    ''' <summary> Every window was expected; closes the workspace. </summary>
    Public Shared Sub Done(ByVal Ui As Ui, ByVal ws As frmPermutation)
        Assert.Empty(Ui.Unexpected)
        ws.CloseWhatSoEver = True
        ws.Close()
    End Sub

    ''' <summary> Loads PredA, chosen in no comparison, and resets, then chooses the columns in the same dialog and types the replicates in its TypeBox. </summary>
    Private Shared Sub Choose(ByVal Ui As Ui, ByVal ParamArray Columns() As Integer)
        Ui.Dialog(Of frmPredictionModelsDialog)(Sub(f)
                                                     f.lsbFromVariables.SetSelected(2, True)
                                                     f.btnLoadVariables.PerformClick()
                                                     f.btnReset.PerformClick()
                                                 End Sub)
        Ui.Dialog(Of frmPredictionModelsDialog)(Sub(f)
                                                     For Each c As Integer In Columns
                                                         f.lsbFromVariables.SetSelected(c, True)
                                                     Next
                                                     f.btnLoadVariables.PerformClick()
                                                     f.txtRepetition.Focus()
                                                     f.btnOK.PerformClick()
                                                 End Sub)
    End Sub

    ''' <summary> Answers the next TypeBox with these texts (one text, one number or two numbers). </summary>
    Public Shared Sub Type(ByVal Ui As Ui, ByVal ParamArray Values() As String)
        Ui.Dialog(Of dlgTypeBox)(Sub(t)
                                     t.txtValue1.Text = Values(0)
                                     If Values.Length > 1 Then t.txtValue2.Text = Values(1)
                                     t.OK_Button.PerformClick()
                                 End Sub)
    End Sub

    ''' <summary> Answers the y-label prompt and the x-axis limits prompt of a REC graph. </summary>
    Public Shared Sub Labels(ByVal Ui As Ui)
        Type(Ui, "Accuracy")
        Type(Ui, "0", "1.5")
    End Sub

    ''' <summary>
    ''' The first comparison, of two models, is followed in the same workspace by one of three.
    ''' Each pair is permuted from its own two data sets: (ModA, ModB) has a large p-value, the pairs
    ''' with ModC small ones, and the last pair's permutations in R are made of ModB and ModC. The
    ''' replicate count 5 is refused by the TypeBox, which asks again and takes 99.
    ''' </summary>
    <Fact>
    Public Sub TwoThenThreeModelsInOneWorkspaceGiveTheirResultsAndGraphs()
        Using Ui As New Ui
            Dim ws As frmPermutation = OpenWorkspace(Dataset())
            Choose(Ui, 3, 5)
            Type(Ui, "99")
            Ui.Message(DialogResult.OK)
            ws.mniPredictionModels.PerformClick()
            Ui.WaitFor(Function() ws.PermutationState = 2)
            Ui.WaitForAnswers()

            Dim Output As String = ws.rtbOutput.Text
            Assert.Contains("ModA", Output)
            Assert.Contains("ModC", Output)
            Assert.Matches("Mean\s+0[.,]525\s+3[.,]05", Output)
            Assert.Matches("Median\s+0[.,]525\s+3[.,]05", Output)
            Assert.Equal(1.0, ValueAfter(Output, ws.strLanguage_Permutation(70)))
            Assert.InRange(ValueAfter(Output, ws.strLanguage_Permutation(60)), 0.0, 0.05)
            Assert.InRange(ValueAfter(Output, ws.strLanguage_Permutation(85)), 0.0, 0.05)
            Assert.InRange(ValueAfter(Output, ws.strLanguage_Permutation(86)), 0.0, 0.05)
            Assert.Contains(ws.strLanguage_Permutation(71) & "99", ws.rtbWorkspace.Text)
            Assert.Contains("2.10000000", ws.rtbWorkspace.Text)

            Assert.True(Plots(Ui, ws.mniPermutationDistribution), "Permutation Distribution")
            Labels(Ui)
            Assert.True(Plots(Ui, ws.mniRecCurve), "REC Curves")
            Labels(Ui)
            Assert.True(Plots(Ui, ws.mniRecReplicates), "REC Replicates")
            Labels(Ui)
            Assert.True(Plots(Ui, ws.mniAOCRECCurve), "AOC REC Curves")

            Choose(Ui, 3, 4, 5)
            Type(Ui, "5")
            Ui.Message(DialogResult.OK)
            Type(Ui, "99")
            Ui.Message(DialogResult.OK)
            ws.mniPredictionModels.PerformClick()
            Ui.WaitForAnswers()
            Assert.Contains("99", Ui.Messages(1))
            Assert.Equal(99, ws.T_Repetition)

            Output = ws.rtbOutput.Text
            Dim Table As String = Output.Substring(Output.IndexOf(ws.strLanguage_Permutation(123)))
            Dim RowA As Match = Regex.Match(Table, "(?m)^ModA\s+(\S+?)\*?\s+(\S+?)\*?\s")
            Dim RowB As Match = Regex.Match(Table, "(?m)^ModB\s+(\S+?)\*?\s")
            Assert.InRange(Double.Parse(RowA.Groups(1).Value), 0.5, 1.0)
            Assert.InRange(Double.Parse(RowA.Groups(2).Value), 0.0, 0.05)
            Assert.InRange(Double.Parse(RowB.Groups(1).Value), 0.0, 0.05)
            Assert.Contains("""ModA""" & ws.strLanguage_Permutation(59) & """ModC""", ws.rtbWorkspace.Text)
            Assert.Equal(1.0, Rdo.Evaluate("as.numeric(all(sort(c(Permutation1Set1, Permutation1Set2)) == sort(c(Set2, Set3))))").AsNumeric.First)
            Done(Ui, ws)
        End Using
    End Sub
End Class
