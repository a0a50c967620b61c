# Magnitude of error relative to the estimate: |actual - prediction| / prediction
CompMER <- function(ActualEffort, Prediction) {
  n <- min(length(ActualEffort), length(Prediction))
  y <- ActualEffort[seq_len(n)]
  p <- Prediction[seq_len(n)]
  abs(y - p) / p
}
