# PartialResults stays in the session for the partial comparison graphs.
PartialResults <- PartialHighProjects(ArActualEffort, ArErrors1, ArErrors2, dblQuantileProb, intB)

MeanValueErrorSet1 <- mean(PartialResults$Errors1)
MedianValueErrorSet1 <- median(PartialResults$Errors1)
MeanValueErrorSet2 <- mean(PartialResults$Errors2)
MedianValueErrorSet2 <- median(PartialResults$Errors2)
NumberOfHighProjects <- PartialResults$Count
ObservedKSStatistic <- PartialResults$Observed
PartialPValue <- PartialResults$PValue
PartialTTestPValue <- PartialResults$TTest
PartialWilcoxTestPValue <- PartialResults$WilcoxTest
