# Permutation distribution of the maximum vertical deviation left by the last partial
# comparison (small or high projects), with the observed value marked.
RecPermutationHistogram(PartialResults$Distribution, PartialResults$Observed,
                        main = paste0("Permutation distribution (", PartialResults$Side, " projects)"),
                        xlab = "Maximum vertical deviation")
