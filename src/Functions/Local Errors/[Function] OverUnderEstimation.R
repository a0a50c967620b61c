# Over/under-estimation indicator: 1 if the project is over-estimated (prediction > actual), 0 otherwise
CompOverUnderEstimation <- function(ActualEffort, Prediction) {
  n <- min(length(ActualEffort), length(Prediction))
  y <- ActualEffort[seq_len(n)]
  p <- Prediction[seq_len(n)]
  as.numeric(p > y)
}
