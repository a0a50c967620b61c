# Largest vertical gap between the REC curves of two error samples (the two-sample KS statistic).
MaxVerticalDeviationUnrelated <- function(e1, e2) {
  z <- c(e1, e2)
  max(abs(findInterval(z, sort(e1)) / length(e1) - findInterval(z, sort(e2)) / length(e2)))
}
