# Percentile bootstrap confidence interval of the mean error: B resamples of x (with
# replacement), interval at the given confidence level (e.g. 0.95).
BootstrapMeanCI <- function(x, B, level) {
  n <- length(x)
  means <- vapply(seq_len(B), function(b) mean(x[sample.int(n, n, replace = TRUE)]), numeric(1))
  alpha <- 1 - level
  limits <- quantile(means, c(alpha / 2, 1 - alpha / 2), names = FALSE)
  list(Statistics = matrix(means, ncol = 1, dimnames = list(NULL, "Mean")),
       MeanActual = mean(x), MeanBootstrap = mean(means), Se = sd(means),
       Bias = mean(means) - mean(x), Lower = limits[1], Upper = limits[2], Level = level)
}

# BootstrapErrors and BootstrapResult stay in the session for the bootstrap graphs.
BootstrapErrors <- ErrorArray
BootstrapResult <- BootstrapMeanCI(BootstrapErrors, BootstrapSamplesNum, ConfidenceLevel)

bootstrapInitial <- BootstrapResult$Statistics
MeanActual <- BootstrapResult$MeanActual
MeanBootstrap <- BootstrapResult$MeanBootstrap
SeBootstrap <- BootstrapResult$Se
BiasBootstrap <- BootstrapResult$Bias
MeanLowerLimit <- BootstrapResult$Lower
MeanUpperLimit <- BootstrapResult$Upper
