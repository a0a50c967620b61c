' Runs the permutation test that compares prediction-model error columns selected in the data
' grid, and handles the menu actions that depend on its result. fncPermutation checks the
' selection, copies the observed errors into layer 0 of a jagged array, pushes each column into R
' as Set1, Set2 and so on, and then calls PairedSamplesPermutation either once for two columns or
' once per column pair for more. The permutation p-value is built from the numerator that call
' leaves behind, and R supplies KS, t-test and Wilcoxon figures. When the background worker
' completes, PermutationState is set to 2, and the four menu handlers refuse to run until that has
' happened.
Imports System.ComponentModel
Imports Microsoft.WindowsAPICodePack.Taskbar
Imports RDotNet

Partial Public Class frmPermutation
	Inherits System.Windows.Forms.Form

	Private Sub fncPermutation()

		' A second run is refused while isPermutating is set; both branches below clear it only on
		' a run that was not cancelled.
		If isPermutating = False Then

			' The grid needs more than one row before anything is read from it.
			If dgvData.RowCount > 1 Then

				DatasetLength = dgvData.SelectedColumns.Count
				Call InitializeVars()
				' Warns before producing a very large workspace text, for example 1 pair × 1000
				' repetitions × 100 errors = 100000, which is above 60000.
				If ShowWorkSpaceText = True AndAlso CheckForTooMuchWSText = True AndAlso CombinationsCount * T_Repetition * n_NumberOfErrors > 60000 Then
					Dim myAnswer As MsgBoxResult = MsgBox(strLanguage_Permutation(110) & vbNewLine & strLanguage_Permutation(111) & vbNewLine & strLanguage_Permutation(112), MsgBoxStyle.YesNoCancel)
					' Yes turns workspace text off for this run only and keeps the previous
					' setting in LastShowWorkSpaceText, which is restored on exit. No continues
					' with the text on. Cancel flags the run as cancelled and stops.
					If myAnswer = MsgBoxResult.Yes Then
						LastShowWorkSpaceText = ShowWorkSpaceText
						ShowWorkSpaceText = False
					ElseIf myAnswer = MsgBoxResult.Cancel Then
						isCancelledPermutation = True
						Exit Sub
					End If
				End If

				'Create new array of selected columns for permutation
				For i As Integer = 0 To DatasetLength - 1
					' Records the grid column index of each selected column, because the selection
					' order need not match the column order.
					iDatasetColumns(i) = dgvData.SelectedColumns(i).Index
				Next

				' Sorting here makes DatasetNames and the later Set1..SetN follow left-to-right
				' grid order.
				Array.Sort(iDatasetColumns)
				DatasetNames = GetColumnNamesOfDataTable(dtVariables, iDatasetColumns, True).ToArray

				'Cycling through "iDatasetColumns" for later retrieval of data from data.table:
				For sort_order As Integer = 0 To iDatasetColumns.Length - 1

					'Bubble sort algorithm
					For sort_run As Integer = 0 To iDatasetColumns.Length - 2

						' Compares neighbouring entries after Array.Sort, so the pass only swaps
						' entries that are still out of order.
						If iDatasetColumns(sort_run) > iDatasetColumns(sort_run + 1) Then

							Dim swap_dummy As Integer = iDatasetColumns(sort_run)
							iDatasetColumns(sort_run) = iDatasetColumns(sort_run + 1)
							iDatasetColumns(sort_run + 1) = swap_dummy

						End If

					Next

				Next

				'Checking to see, if each column in the array contains the number of data of "NumberOfErrors":
				Dim DataNumber As Integer
				For col As Integer = 0 To DatasetLength - 1

					DataNumber = 0

					' Counts the rows from the top of the column until the first DBNull or empty
					' cell, so the count is the length of the leading filled block.
					Do Until IsDBNull(dgvData.Item(iDatasetColumns(col), DataNumber).Value) OrElse CStr(dgvData.Item(iDatasetColumns(col), DataNumber).Value) = String.Empty

						DataNumber += 1

					Loop

					' Only the columns after the first are compared with n_NumberOfErrors. On a
					' mismatch the run stops and the workspace-text setting is restored.
					If col <> 0 AndAlso DataNumber <> n_NumberOfErrors Then

						MsgBox(strLanguage_Permutation(103))
						ShowWorkSpaceText = LastShowWorkSpaceText
						Exit Sub

					End If

				Next

				'Permutation steps. Layer 1: Permutations
				'							 Layer 2: Datasets
				'							 Layer 3: IvsPC-Pairs
				Dim Permuted()()() As Double
				' VB ReDim takes an upper bound, so there are T_Repetition + 1 layers: layer 0
				' holds the observed data and layers 1 to T_Repetition are left for the permuted
				' copies.
				ReDim Permuted(T_Repetition)

				'Defining the Data-Layer
				For dat_lyr = 0 To T_Repetition

					ReDim Permuted(dat_lyr)(DatasetLength - 1)

					'Defining the IvsPC-Pair-Layer
					For IvsPC_lyr = 0 To DatasetLength - 1

						ReDim Permuted(dat_lyr)(IvsPC_lyr)(n_NumberOfErrors - 1)

					Next

				Next

				For set_layers As Integer = 0 To DatasetLength - 1

					For i As Integer = 0 To n_NumberOfErrors - 1

						' Fills layer 0 from the first n_NumberOfErrors rows of each sorted
						' column, converting every cell with CDbl.
						Permuted(0)(set_layers)(i) = CDbl(dgvData.Item(iDatasetColumns(set_layers), i).Value)

					Next

				Next

				' Keeps a form-level reference to the same jagged array.
				f_Permuted = Permuted

				strMeanMedian(0) &= SpaceAString("", MaxTextSize, "None") & vbTab
				strMeanMedian(1) = SpaceAString(strLanguage_Permutation(99), MaxTextSize, "Bottom") & vbTab
				strMeanMedian(2) = SpaceAString(strLanguage_Permutation(100), MaxTextSize, "Bottom") & vbTab

				For meanset As Integer = 0 To DatasetLength - 1

					' Publishes each observed column to R as Set1..SetN. The ks.test, t.test and
					' wilcox.test expressions further down name these symbols, so this loop must
					' run before them.
					Rdo.SetSymbol("Set" & meanset + 1, New NumericVector(Rdo, Permuted(0)(meanset)))

					'Other way of storing values:
					Rdo.Evaluate("MeanValue" & meanset + 1 & " <- mean(Set" & meanset + 1 & ")")
					' The mean is computed in R, stored as an R variable, then read back, and the
					' first element is taken.
					MeanValues(meanset) = Rdo.GetSymbol("MeanValue" & meanset + 1).AsNumeric.FirstOrDefault
					Rdo.Evaluate("MedianValue" & meanset + 1 & " <- median(Set" & meanset + 1 & ")")
					MedianValues(meanset) = Rdo.GetSymbol("MedianValue" & meanset + 1).AsNumeric.FirstOrDefault

					strMeanMedian(0) &= SpaceAString(DatasetNames(meanset), MaxTextSize, "Bottom") & vbTab
					' The mean and median are rounded to MaxRoundNum places and padded to
					' MaxTextSize, giving each column a tab-separated cell in the table.
					strMeanMedian(1) &= SpaceAString(Math.Round(MeanValues(meanset), MaxRoundNum), MaxTextSize, "Bottom") & vbTab
					strMeanMedian(2) &= SpaceAString(Math.Round(MedianValues(meanset), MaxRoundNum), MaxTextSize, "Bottom") & vbTab

				Next

				txtMeanMedian.Lines = strMeanMedian
				txtMeanMedian.Text = strLanguage_Permutation(52) & vbNewLine & txtMeanMedian.Text

				' The observed KS statistic always uses Set1 against Set2. It is the reference
				' value for the two-column branch only.
				MaxVerticalDevMainSample = Rdo.Evaluate("ObservedKsValue <- ks.test(Set1, Set2)$statistic").AsNumeric.FirstOrDefault

				If DatasetLength = 2 Then
					'Donig the paramter-settings for enabling the progress bars
					'and 'process cancelled' values for permutating:
					isPermutating = True
					' The progress label and bar are enabled before the long-running call.
					Call SetlblPBPermutationStatus(True)
					Call SetpbPermutationStatus(True)
					Call SetlblPBPermuationTextStatus(True)

					InitialTime = My.Computer.Clock.LocalTime()

					' After this call the code reads pValueRecNumerator, strMaxVerticalDev,
					' txtf_Permuted and G_PermutationIndices as its results for datasets 0 and 1.
					PairedSamplesPermutation(Me, 0, 1, Permuted, T_Repetition, n_NumberOfErrors, MaximumVerticalDeviation, pValueRecNumerator, MaxVerticalDevMainSample, txtf_Permuted, strMaxVerticalDev, DatasetNames, G_PermutationIndices)

					If isCancelledPermutation = False Then

						' Drops the first two characters of the accumulated deviation text before
						' adding the heading.
						strMaxVerticalDev = strLanguage_Permutation(67) & vbNewLine & strMaxVerticalDev.Substring(2)

						'Permutation p-value:
						pValueRec = (pValueRecNumerator + 1) / (T_Repetition + 1)

						'The following variables are fetched from the workspace of R:
						T_Test_P_Value = Rdo.Evaluate("t.test(Set1, Set2, alternative=""two.sided"", mu=0, paired=T)$p.value").AsNumeric.FirstOrDefault
						' Both classical paired tests run in R on the same Set1 and Set2 so they
						' can be shown next to the permutation p-value, for example numerator 49
						' with T 999 gives 50/1000 = 0.05.
						WilcoxonPValue = Rdo.Evaluate("wilcox.test(Set1, Set2, alternative=""two.sided"", mu=0, paired=T)$p.value").AsNumeric.FirstOrDefault

						'Creating strings out of variables for displaying them in the workspace-box:
						'Only needs to be done when "ShowWorkSpaceText" is set to "True",
						'and can therefore be switched off via a checkbox in the "Options" form

						If ShowWorkSpaceText = True Then

							' The workspace block is built only when workspace text is on, so a
							' long index table is skipped when it was switched off at the 60000
							' prompt.
							strPermutations = strLanguage_Permutation(66) & vbNewLine & vbNewLine & txtf_Permuted.Text

							txtIndices.Text = strLanguage_Permutation(68) & vbNewLine

							For ind_t_rep As Integer = 0 To T_Repetition - 1

								txtIndices.Text &= vbTab & "T" & ind_t_rep + 1

							Next

							For ind_n_err As Integer = 0 To n_NumberOfErrors - 1

								txtIndices.Text &= vbNewLine & ind_n_err + 1 & ")"

								For ind_t_rep As Integer = 0 To T_Repetition - 1

									' Writes one row per error and one tab-separated column per
									' repetition, showing the absolute value of each stored index.
									txtIndices.Text &= vbTab & Math.Abs(CInt(G_PermutationIndices(ind_n_err, ind_t_rep)))

								Next

							Next

							'Making a p-value-string:
							strKsPvalue = strLanguage_Permutation(58) & pValueRec

						End If

						' The observed KS statistic and the three p-value strings below are built
						' whether or not workspace text is shown.
						strObservedKS = strLanguage_Permutation(70) & MaxVerticalDevMainSample

						strPvalueREC = strLanguage_Permutation(60) & pValueRec

						' A p-value equal to the level counts as significant, because the test is
						' <= and so message 23 is chosen. Any larger value selects message 29.
						If pValueRec <= SignificanceLvl Then

							strPvalueREC &= vbNewLine & strLanguage_Permutation(23) & SignificanceLvl

						Else

							strPvalueREC &= vbNewLine & strLanguage_Permutation(29) & SignificanceLvl

						End If

						strT_Test_P_Value = strLanguage_Permutation(85) & T_Test_P_Value

						If T_Test_P_Value <= SignificanceLvl Then

							strT_Test_P_Value &= vbNewLine & strLanguage_Permutation(23) & SignificanceLvl

						Else

							strT_Test_P_Value &= vbNewLine & strLanguage_Permutation(29) & SignificanceLvl

						End If

						strWilcoxonPValue = strLanguage_Permutation(86) & WilcoxonPValue

						If WilcoxonPValue <= SignificanceLvl Then

							strWilcoxonPValue &= vbNewLine & strLanguage_Permutation(23) & SignificanceLvl

						Else

							strWilcoxonPValue &= vbNewLine & strLanguage_Permutation(29) & SignificanceLvl

						End If

						If ShowWorkSpaceText = True Then

							' The text is cleared and then replaced, so text from an earlier run
							' does not stay in the box.
							SetWorkspaceText("")
							SetWorkspaceText(strPermutations & vbNewLine & vbNewLine & strMaxVerticalDev & vbNewLine & vbNewLine & strKsPvalue)

						Else

							SetWorkspaceText("")
							SetWorkspaceText(strLanguage_Permutation(109))

						End If

						SetOutputText("")
						' The output lists the elapsed time, measured from InitialTime up to this
						' point.
						SetOutputText(strLanguage_Permutation(210) & vbNewLine & strLanguage_Permutation(211) & vbNewLine & txtMeanMedian.Text & vbNewLine & vbNewLine & strLanguage_Permutation(212) & vbNewLine & strObservedKS & vbNewLine & vbNewLine & strPvalueREC & vbNewLine & vbNewLine & strT_Test_P_Value & vbNewLine & vbNewLine & strWilcoxonPValue & vbNewLine & vbNewLine & GetTimeDifference(My.Computer.Clock.LocalTime - InitialTime, "default"))

						' The taskbar progress is cleared only on platforms that support it.
						If TaskbarManager.IsPlatformSupported = True Then

							TaskbarManager.Instance.SetProgressState(TaskbarProgressBarState.NoProgress)

						End If

						isPermutating = False

						Call SetlblPBPermutationStatus(False)
						Call SetlblPBPermuationTextStatus(False)
						Call SetpbPermutationStatus(False)

					End If

				ElseIf DatasetLength > 2 Then

					' The counter starts at -1 and is incremented before use, so the first pair
					' writes index 0 of the result arrays.
					PermutationRunCount = -1

					'Donig the paramter-settings for enabling the progress bars
					'and 'process cancelled' values for permutating:
					isPermutating = True
					Call SetlblPBPermutationStatus(True)
					Call SetpbPermutationStatus(True)
					Call SetlblPBPermuationTextStatus(True)
					Call SetlblPBOverallTextStatus(True)
					Call SetlblPBOverallStatus(True)
					Call SetpbOverallStatus(True)

					InitialTime = My.Computer.Clock.LocalTime()

					' There is one slot per upper-triangle pair. For 4 datasets that is 6 pairs,
					' indexed 0 to 5.
					ReDim TrianglePvalues(CInt(CombinationsCount) - 1)
					ReDim TriangleObservedKS(CInt(CombinationsCount) - 1)

					'Work out the overall percentage status of the progressbar.
					'Then percentages for each run of the Triangle matrix:
					'Cycle through rows of Triangle matrix:
					For row_lyr As Integer = 0 To DatasetLength - 2

						' A cancel stops any further pairs from starting. A pair already inside
						' PairedSamplesPermutation runs until that call returns.
						If isCancelledPermutation = False Then

							'Cycle through columns of Triangle matrix:
							For col_lyr As Integer = row_lyr + 1 To DatasetLength - 1

								If isCancelledPermutation = False Then

									' The overall percentage is (run + 1) / CombinationsCount ×
									' 100. For 6 pairs, run index 2 gives 3/6 = 50%.
									PermutationRunCount += 1

									'Calculate permutation progress percentage:
									Dim pbOverall_percentage As Integer = CInt(CDbl((PermutationRunCount + 1) / CombinationsCount) * 100)

									'Calculate and set the percentage status of the progressbars:
									Call SetPBOverallValue(pbOverall_percentage)

									'Get the observed KS-values:
									TriangleObservedKS(PermutationRunCount) = Rdo.Evaluate("ks.test(Set" & row_lyr + 1 & ", Set" & col_lyr + 1 & ")$statistic").AsNumeric.FirstOrDefault

									' Each pair uses its own observed KS statistic, computed from
									' Set(row+1) and Set(col+1), in place of the Set1/Set2 value.
									PairedSamplesPermutation(Me, row_lyr, col_lyr, Permuted, T_Repetition, n_NumberOfErrors, MaximumVerticalDeviation, pValueRecNumerator, TriangleObservedKS(PermutationRunCount), txtf_Permuted, strMaxVerticalDev, DatasetNames, G_PermutationIndices)

									If isCancelledPermutation = False Then

										strMaxVerticalDev = strLanguage_Permutation(67) & vbNewLine & strMaxVerticalDev.Substring(2)

										'Permutation p-value:
										pValueRec = (pValueRecNumerator + 1) / (T_Repetition + 1)
										' Each pair's permutation p-value is stored in triangle
										' order so TriangleMatrix can place it later.
										TrianglePvalues(PermutationRunCount) = pValueRec

										'Creating strings out of variables for displaying them in the workspace-box:
										'Only needs to be done when "ShowWorkSpaceText" is set to "True",
										'and can therefore be switched off via a checkbox in the "Options" form
										If ShowWorkSpaceText = True Then

											strPermutations = """" & DatasetNames(row_lyr) & """" & strLanguage_Permutation(59) & """" & DatasetNames(col_lyr) & """ " & strLanguage_Permutation(66) & vbNewLine & vbNewLine & txtf_Permuted.Text

											' The index tables for all pairs are appended one
											' after another in txtIndices, each headed by that
											' pair's two dataset names.
											txtIndices.Text &= vbNewLine & vbNewLine & strLanguage_Permutation(68) & vbNewLine & """" & DatasetNames(row_lyr) & """" & strLanguage_Permutation(59) & """" & DatasetNames(col_lyr) & """" & vbNewLine

											For ind_t_rep As Integer = 0 To T_Repetition - 1

												txtIndices.Text &= vbTab & "T" & ind_t_rep + 1

											Next

											For ind_n_err As Integer = 0 To n_NumberOfErrors - 1

												txtIndices.Text &= vbNewLine & ind_n_err + 1 & ")"

												For ind_t_rep As Integer = 0 To T_Repetition - 1

													txtIndices.Text &= vbTab & Math.Abs(CInt(G_PermutationIndices(ind_n_err, ind_t_rep)))

												Next

											Next

											'Making a p-value-string:
											strPvalueREC = strLanguage_Permutation(58) & pValueRec

											'Batching all strings together:
											strMultiColumnPermutations &= vbNewLine & vbNewLine & vbNewLine & strPermutations & vbNewLine & vbNewLine & strMaxVerticalDev & vbNewLine & vbNewLine & strPvalueREC

										End If

									End If

								End If

							Next

						End If

					Next

					If isCancelledPermutation = False Then

						If ShowWorkSpaceText = True Then

							' Removes the six characters of the first block's three leading
							' vbNewLine pairs.
							strMultiColumnPermutations = strMultiColumnPermutations.Substring(6)

						End If

						SetWorkspaceText("")
						If ShowWorkSpaceText = True Then

							SetWorkspaceText(strMultiColumnPermutations)

						Else

							SetWorkspaceText(strLanguage_Permutation(109))

						End If

						' The significance level is divided by the number of pairs. For 3
						' datasets, 0.05 / 3 ≈ 0.0167 is the threshold applied to the p-value
						' matrix.
						Dim SigLvl As Double = SignificanceLvl / CombinationsCount

						Dim CpData As List(Of String) = Nothing
						Dim strPvalue As String = ArrayBox(TriangleMatrix(DatasetNames, TrianglePvalues, MaxTextSize, MaxRoundNum, SigLvl, CpData), vbTab)
						' The KS matrix is formatted with MinDouble in place of a significance
						' level, and Nothing is passed for the extra list.
						Dim strKS_value As String = ArrayBox(TriangleMatrix(DatasetNames, TriangleObservedKS, MaxTextSize, MaxRoundNum, MinDouble, Nothing), vbTab)

						SetOutputText("")
						SetOutputText(strLanguage_Permutation(213) & vbNewLine & strLanguage_Permutation(214) & vbNewLine & txtMeanMedian.Text & vbNewLine & vbNewLine & strLanguage_Permutation(215) & vbNewLine & strLanguage_Permutation(70) & vbNewLine & strKS_value & vbNewLine & vbNewLine & strLanguage_Permutation(123) & vbNewLine & strPvalue & vbNewLine & vbNewLine & GetTimeDifference(My.Computer.Clock.LocalTime - InitialTime, "default"))

						If TaskbarManager.IsPlatformSupported = True Then

							TaskbarManager.Instance.SetProgressState(TaskbarProgressBarState.NoProgress)

						End If

						' The running flag and the progress controls are reset only when the loop
						' finished without a cancel.
						isPermutating = False

						Call SetlblPBPermuationTextStatus(False)
						Call SetlblPBOverallTextStatus(False)
						Call SetlblPBPermutationStatus(False)
						Call SetpbPermutationStatus(False)
						Call SetlblPBOverallStatus(False)
						Call SetpbOverallStatus(False)

					End If

				End If

				'Saving "MaximumVerticalDeviation" to R environment.
				Rdo.SetSymbol("MaxVerticalDeviation", New NumericVector(Rdo, MaximumVerticalDeviation))

				' Puts back the workspace-text setting that may have been turned off at the 60000
				' prompt.
				ShowWorkSpaceText = LastShowWorkSpaceText

				Call ifCancelReInit()

			Else

				' Shown when the grid has at most one row. The message names the import menu item,
				' without its hotkey marker.
				MsgBox(strLanguage_Permutation(104) & vbNewLine & strLanguage_Permutation(19) & RemMniHotLetter(mniImportDataset) & strLanguage_Permutation(20), MsgBoxStyle.Exclamation)

			End If

		Else

			' Shown when a run is already in progress.
			MsgBox(strLanguage_Permutation(35))

		End If

	End Sub

	''' <summary>
	''' Runs after the background worker ends. It resets the exit menu text and starts the
	''' window-flash timer whatever the outcome.
	''' </summary>
	Private Sub bwPermutation_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bwPermutation.RunWorkerCompleted

		mniExit.Text = strLanguage_Permutation(3)
		tmrFlashWindowTimer.Enabled = True

		' On an error the running flag is cleared and a crash file is written. PermutationState is
		' not touched here.
		If e.Error IsNot Nothing Then

			isPermutating = False
			CreateCrashFile(e.Error, True, "", MsgBoxStyle.Exclamation)

		Else

			If Not e.Cancelled AndAlso e.Error Is Nothing Then

				' State 2 is the value the four menu handlers below check before they open their
				' result views.
				PermutationState = 2

				ColourisePermutationForPredictionModels()

				' With exactly two datasets all four follow-up views are enabled. With more, only
				' the REC curve and the AOC REC curve remain available.
				If DatasetLength = 2 Then

					mniPermutationDistribution.Enabled = True
					mniRecCurve.Enabled = True
					mniRecReplicates.Enabled = True
					mniAOCRECCurve.Enabled = True

				Else

					mniPermutationDistribution.Enabled = False
					mniRecCurve.Enabled = True
					mniRecReplicates.Enabled = False
					mniAOCRECCurve.Enabled = True

				End If

				MsgBox(strLanguage_Permutation(15))

			End If

		End If

	End Sub

	Private Sub mniPermutationDistribution_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mniPermutationDistribution.Click

		' Without a completed run (state 2) a warning is shown that names the prediction-models
		' menu item in place of the {PermutationTest} placeholder.
		If PermutationState = 2 Then

			Call fncPermutationDistribution()

		Else

			MsgBox(strLanguage_Permutation(17).Replace("{PermutationTest}", RemMniHotLetter(mniPredictionModels)), MsgBoxStyle.Exclamation)

		End If

	End Sub

	Private Sub mniRecCurve_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mniRecCurve.Click

		If PermutationState = 2 Then

			' Passes the form so the REC curve code can read this form's results.
			Call fncRECCurve(Me)

		Else

			MsgBox(strLanguage_Permutation(17).Replace("{PermutationTest}", RemMniHotLetter(mniPredictionModels)), MsgBoxStyle.Exclamation)

		End If

	End Sub

	Private Sub mniRecReplicates_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mniRecReplicates.Click

		If PermutationState = 2 Then

			' This menu item is enabled only after a two-dataset run. The state check still guards
			' it.
			Call RecReplicates(Me)

		Else

			MsgBox(strLanguage_Permutation(17).Replace("{PermutationTest}", RemMniHotLetter(mniPredictionModels)), MsgBoxStyle.Exclamation)

		End If

	End Sub

	Private Sub mniAOCRECCurve_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mniAOCRECCurve.Click

		If PermutationState = 2 Then

			' This view stays enabled for both the two-dataset case and the multi-dataset case.
			Call RecAocCurves(Me)

		Else

			MsgBox(strLanguage_Permutation(17).Replace("{PermutationTest}", RemMniHotLetter(mniPredictionModels)), MsgBoxStyle.Exclamation)

		End If

	End Sub

End Class
