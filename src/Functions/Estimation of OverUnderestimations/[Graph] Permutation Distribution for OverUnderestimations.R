# Permutation distribution of the REC distance between under- and over-estimated projects.
RecPermutationHistogram(OverUnderEstimationPermutation$MaximumVerticalDeviation,
                        OverUnderEstimationPermutation$ObservedDistance,
                        main = "Permutation distribution (over/under-estimations)")
