# Permutation distribution of the REC distance of the last comparison with the mean model.
RecPermutationHistogram(MeanModelTest$Deviations, MeanModelTest$Observed,
                        main = "Permutation distribution (comparison with the mean model)")
