# Permutation test of the REC curves of the errors of the projects at the two levels of a
# factor: B random regroupings, p = (#(D >= observed D) + 1) / (B + 1).
PermutationTestFactorTwoLevels <- function(errors, factor, B) {
  n <- min(length(errors), length(factor))
  errors <- errors[seq_len(n)]
  factor <- factor[seq_len(n)]
  levels <- sort(unique(factor))
  if (length(levels) != 2) stop("The factor must have exactly two levels.")
  level1 <- errors[factor == levels[1]]
  level2 <- errors[factor == levels[2]]
  observed <- MaxVerticalDeviationFactor(level1, level2)
  deviations <- numeric(B)
  for (b in seq_len(B)) {
    g <- PermuteTwoUnrelatedSamplesFactor(level1, level2)
    deviations[b] <- MaxVerticalDeviationFactor(g[[1]], g[[2]])
  }
  list(Levels = levels, Level1 = level1, Level2 = level2, Observed = observed,
       Deviations = deviations,
       pValue = (sum(deviations >= observed - 1e-12) + 1) / (B + 1),
       tTest = tryCatch(t.test(level1, level2)$p.value, error = function(e) NA_real_),
       MannWhitney = suppressWarnings(wilcox.test(level1, level2)$p.value))
}
