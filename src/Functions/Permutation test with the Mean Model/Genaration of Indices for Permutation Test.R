# Indices of one random permutation of paired samples: TRUE marks a pair whose two errors swap
# places (each pair independently, with probability one half).
GenerateSwapIndices <- function(n) {
  sample(c(FALSE, TRUE), n, replace = TRUE)
}
