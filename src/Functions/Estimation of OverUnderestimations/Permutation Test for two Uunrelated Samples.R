# Permutation test of the REC curves of the errors of under-estimated (indicator 0) and
# over-estimated (indicator 1) projects: B random regroupings, p = (#(D >= observed D) + 1) / (B + 1).
permutationTestTwoUnrelatedSamples <- function(errors, indicator, B) {
  n <- min(length(errors), length(indicator))
  under <- errors[seq_len(n)][indicator[seq_len(n)] != 1]
  over <- errors[seq_len(n)][indicator[seq_len(n)] == 1]
  if (length(under) == 0 || length(over) == 0)
    stop("Both under-estimated and over-estimated projects are needed.")
  observed <- MaxVerticalDeviationUnrelated(under, over)
  deviations <- numeric(B)
  for (b in seq_len(B)) {
    g <- PermuteTwoUnrelatedSamples(under, over)
    deviations[b] <- MaxVerticalDeviationUnrelated(g[[1]], g[[2]])
  }
  list(Underestimated = length(under), Overestimated = length(over),
       ObservedDistance = observed,
       pValueRec = (sum(deviations >= observed - 1e-12) + 1) / (B + 1),
       ResultTtest = tryCatch(t.test(under, over)$p.value, error = function(e) NA_real_),
       ResultMannWhitneyTest = suppressWarnings(wilcox.test(under, over)$p.value),
       MaximumVerticalDeviation = deviations,
       UnderestimatedErrors = under, OverestimatedErrors = over)
}
