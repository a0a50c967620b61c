# Magnitude of relative error: |actual - prediction| / actual, one value per project
CompMRE <- function(ActualEffort, Prediction) {
  n <- min(length(ActualEffort), length(Prediction))
  y <- ActualEffort[seq_len(n)]
  p <- Prediction[seq_len(n)]
  abs(y - p) / y
}
