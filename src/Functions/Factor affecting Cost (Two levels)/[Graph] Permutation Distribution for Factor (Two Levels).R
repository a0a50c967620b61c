# Permutation distribution of the REC distance between the two levels of the factor.
RecPermutationHistogram(FactorTwoLevelsTest$Deviations, FactorTwoLevelsTest$Observed,
                        main = "Permutation distribution (factor with two levels)")
