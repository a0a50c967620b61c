''' <summary> The Compute menu of the workspace: Mean Model, Local Errors and Global Errors. </summary>
Public Class ErrorsTests
    ''' <summary>
    ''' Reads the named column of the workspace's data table row by row and converts each cell with
    ''' CDbl, so a missing column or a cell that is not a number ends the test with an exception
    ''' instead of a wrong value.
    ''' </summary>
    Private Shared Function Column(ByVal ws As frmPermutation, ByVal Name As String) As Double()
        Return ws.dtVariables.Rows.Cast(Of DataRow).Select(Function(r) CDbl(r(Name))).ToArray
    End Function

    <Fact>
    Public Sub MeanModelAppendsOneLeaveOneOutMeanPerProject()
        Using Ui As New Ui
            Dim ws As frmPermutation = OpenWorkspace(PredictionModelsTests.Dataset())
            ' The answers are queued before the menu is clicked, and the Ui takes them in order.
            ' After Reset the same dialog stays open, so the next Dialog answer acts on it. Index
            ' 2 is PredA, loaded only to be reset.
            Ui.Dialog(Of frmMeanModelDialog)(Sub(f)
                                                 f.lsbFromVariables.SelectedIndex = 2
                                                 f.btnLoadActualDependentVariable.PerformClick()
                                                 f.btnReset.PerformClick()
                                             End Sub)
            ' Index 1 is Actual, the column whose leave-one-out mean is appended.
            Ui.Dialog(Of frmMeanModelDialog)(Sub(f)
                                                 f.lsbFromVariables.SelectedIndex = 1
                                                 f.btnLoadActualDependentVariable.PerformClick()
                                                 f.chkAppendToDatagrid.Checked = True
                                                 f.btnOK.PerformClick()
                                             End Sub)
            ws.mniMeanModel.PerformClick()
            Ui.WaitForAnswers()

            Dim Actual() As Double = Column(ws, "Actual")
            Dim Model() As Double = Column(ws, "Mean Model")
            Assert.Equal(20, Model.Length)
            For i As Integer = 0 To 19
                ' Each project's model value is the mean of the other 19 actuals: the actuals 100
                ' + 10 i sum to 4100, so project 1 (actual 110) gets 3990 / 19 = 210. Nine decimal
                ' places are compared.
                Assert.Equal((Actual.Sum - Actual(i)) / 19, Model(i), 9)
            Next
            ' The new column must also show in the grid, not only in the data table.
            Assert.Contains("Mean Model", ws.dgvData.Columns.Cast(Of DataGridViewColumn).Select(Function(c) c.HeaderText))
            PredictionModelsTests.Done(Ui, ws)
        End Using
    End Sub

    <Fact>
    Public Sub LocalErrorsAppendTheirColumnsWithHandComputedValues()
        Using Ui As New Ui
            Dim ws As frmPermutation = OpenWorkspace(PredictionModelsTests.Dataset())
            ' PredA, index 2 of the variables, is measured against Actual. MRE, AE and over/under
            ' estimation each append one column named with their prefix and the prediction's name.
            Ui.Dialog(Of frmLocalErrorsDialog)(Sub(f)
                                                   f.cbActualDependentVariable.SelectedIndex = 1
                                                   f.lsbVariables.SetSelected(2, True)
                                                   f.btnLoadPredictions.PerformClick()
                                                   f.chkMRE.Checked = True
                                                   f.chkAE.Checked = True
                                                   f.chkOverUnderEstimation.Checked = True
                                                   f.chkAppendToDatagrid.Checked = True
                                                   f.btnOK.PerformClick()
                                               End Sub)
            ws.mniLocalErrors.PerformClick()
            Ui.WaitForAnswers()

            ' Project 1: actual 110, prediction 100; project 4: actual 140, prediction 160.
            Assert.Equal(10 / 110, Column(ws, "MRE.PredA")(0), 9)
            Assert.Equal(20 / 140, Column(ws, "MRE.PredA")(3), 9)
            Assert.Equal({10.0, 20.0}, {Column(ws, "AE.PredA")(0), Column(ws, "AE.PredA")(3)})
            ' OE is 1 where the prediction is above the actual (160 > 140 in project 4) and 0
            ' where it is below.
            Assert.Equal({0.0, 1.0}, {Column(ws, "OE.PredA")(0), Column(ws, "OE.PredA")(3)})
            ' Every table column, the appended ones included, must have a grid column.
            Assert.Equal(ws.dtVariables.Columns.Count, ws.dgvData.ColumnCount)
            PredictionModelsTests.Done(Ui, ws)
        End Using
    End Sub

    ''' <summary> The text column is refused with the dialog's message; Reset keeps the dialog open and a numeric column is accepted. </summary>
    <Fact>
    Public Sub GlobalErrorsPrintMeanAndMedianAndRefuseATextColumn()
        Using Ui As New Ui
            Dim ws As frmPermutation = OpenWorkspace(PredictionModelsTests.Dataset())
            ' Index 0 is the text column Name and 9 is Skew3. With Name in the selection, OK is
            ' refused with a message box, which takes the queued OK.
            Ui.Dialog(Of frmGlobalErrorsDialog)(Sub(f)
                                                    f.lsbFromVariables.SetSelected(0, True)
                                                    f.lsbFromVariables.SetSelected(9, True)
                                                    f.btnLoadVariables.PerformClick()
                                                    f.btnOK.PerformClick()
                                                End Sub)
            Ui.Message(DialogResult.OK)
            Ui.Dialog(Of frmGlobalErrorsDialog)(Sub(f) f.btnReset.PerformClick())
            Ui.Dialog(Of frmGlobalErrorsDialog)(Sub(f)
                                                    ' Name is deselected, so the load and OK run without
                                                    ' it; the output is later checked to hold no Name.
                                                    f.lsbFromVariables.SetSelected(0, False)
                                                    f.btnLoadVariables.PerformClick()
                                                    f.btnOK.PerformClick()
                                                End Sub)
            ws.mniGlobalErrors.PerformClick()
            Ui.WaitForAnswers()

            ' The first message is the refusal, which must mention that a number is needed.
            Assert.Contains("number", Ui.Messages(0))
            ' The language labels, with {Model} replaced, locate the mean and median printed for
            ' Skew3. The mean is 0.05 × 210 + 7 × 2 = 24.5 over 20 projects, 1.225.
            Dim Output As String = ws.rtbOutput.Text
            ' Skew3: 0.05 i, plus 2 for the seven projects with i Mod 3 = 2.
            Assert.Equal(1.225, PredictionModelsTests.ValueAfter(Output, ws.strLanguage_Permutation(202).Replace("{Model}", "Skew3")), 9)
            ' Median: the thirteen values 0.05 i without the extra 2 lie below the seven with it.
            ' The median is therefore the mean of the 10th and 11th values, 0.75 and 0.80, which
            ' gives 0.775.
            Assert.Equal(0.775, PredictionModelsTests.ValueAfter(Output, ws.strLanguage_Permutation(203).Replace("{Model}", "Skew3")), 9)
            Assert.DoesNotContain("Name", Output)
            PredictionModelsTests.Done(Ui, ws)
        End Using
    End Sub
End Class
