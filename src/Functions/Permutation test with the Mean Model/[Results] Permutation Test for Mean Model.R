# Runs the test on ArPredictionModel and ArMeanModel with B permutations and leaves the results.
MeanModelTest <- PermutationTestMeanModel(ArPredictionModel, ArMeanModel, B)
MeanValueErrors <- mean(MeanModelTest$Errors)
MedianValueErrors <- median(MeanModelTest$Errors)
MeanValueMeanErrors <- mean(MeanModelTest$MeanErrors)
MedianValueMeanErrors <- median(MeanModelTest$MeanErrors)
ObservedKSStatistic <- MeanModelTest$Observed
pValueRec <- MeanModelTest$pValue
tTestResult <- MeanModelTest$tTest
WilcoxTestResult <- MeanModelTest$Wilcox
MaximumVerticalDeviationMean <- MeanModelTest$Deviations
