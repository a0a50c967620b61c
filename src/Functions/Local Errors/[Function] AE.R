# Absolute error: |actual - prediction|
CompAE <- function(ActualEffort, Prediction) {
  n <- min(length(ActualEffort), length(Prediction))
  y <- ActualEffort[seq_len(n)]
  p <- Prediction[seq_len(n)]
  abs(y - p)
}
