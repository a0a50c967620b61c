# Squared error: (actual - prediction)^2
CompSQE <- function(ActualEffort, Prediction) {
  n <- min(length(ActualEffort), length(Prediction))
  y <- ActualEffort[seq_len(n)]
  p <- Prediction[seq_len(n)]
  (y - p)^2
}
