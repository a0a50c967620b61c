# Paired permutation test of the REC curves of a prediction model's errors against the mean
# model's errors: B random sets of swaps within pairs, p = (#(D >= observed D) + 1) / (B + 1).
PermutationTestMeanModel <- function(Errors, MeanErrors, B) {
  n <- min(length(Errors), length(MeanErrors))
  Errors <- Errors[seq_len(n)]
  MeanErrors <- MeanErrors[seq_len(n)]
  Observed <- MaxVerticalDeviationRelated(Errors, MeanErrors)
  Deviations <- numeric(B)
  for (b in seq_len(B)) {
    Deviations[b] <- PermutedDeviationRelated(Errors, MeanErrors, GenerateSwapIndices(n))
  }
  list(Errors = Errors, MeanErrors = MeanErrors, Observed = Observed, Deviations = Deviations,
       pValue = (sum(Deviations >= Observed - 1e-12) + 1) / (B + 1),
       tTest = tryCatch(t.test(Errors, MeanErrors, paired = TRUE)$p.value, error = function(e) NA_real_),
       Wilcox = suppressWarnings(wilcox.test(Errors, MeanErrors, paired = TRUE)$p.value))
}
