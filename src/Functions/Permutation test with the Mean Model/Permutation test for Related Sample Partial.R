# Largest vertical gap between the REC curves of two error samples (the two-sample KS statistic).
MaxVerticalDeviationRelated <- function(e1, e2) {
  z <- c(e1, e2)
  max(abs(findInterval(z, sort(e1)) / length(e1) - findInterval(z, sort(e2)) / length(e2)))
}

# One permutation of two related samples: swap the pairs marked in Swap, return the REC distance.
PermutedDeviationRelated <- function(e1, e2, Swap) {
  MaxVerticalDeviationRelated(ifelse(Swap, e2, e1), ifelse(Swap, e1, e2))
}
