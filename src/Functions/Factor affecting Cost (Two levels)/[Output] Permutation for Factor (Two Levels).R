# Runs the test on ArErrors and ArFactorTwoLevels with B permutations and leaves the results.
FactorTwoLevelsTest <- PermutationTestFactorTwoLevels(ArErrors, ArFactorTwoLevels, B)
ProjectsLevel1 <- FactorTwoLevelsTest$Level1
ProjectsLevel2 <- FactorTwoLevelsTest$Level2
ObservedDistance <- FactorTwoLevelsTest$Observed
pValueREC <- FactorTwoLevelsTest$pValue
tTestResult <- FactorTwoLevelsTest$tTest
MannWhitneyTestResult <- FactorTwoLevelsTest$MannWhitney
