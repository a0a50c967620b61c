# Indices of one replicate of the paired permutation test: TRUE where the two errors of a
# project swap places (each project independently with probability 1/2).
PartialSwapIndices <- function(n) {
  runif(n) < 0.5
}
