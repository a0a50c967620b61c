# Pointwise percentile band of the REC curve of x from B bootstrap resamples, at the given
# confidence level. The band is given at Grid = 0 and the distinct errors; a REC curve value
# there is (number of resampled errors <= grid point) / n, so each grid point keeps a tally of
# the counts 0..n instead of all B curves.
BootstrapRecBand <- function(x, B, level) {
  n <- length(x)
  sorted <- sort(x)
  grid <- sort(unique(c(0, x)))
  position <- findInterval(grid, sorted) + 1
  rows <- seq_along(grid)
  tally <- matrix(0, length(grid), n + 1)
  for (b in seq_len(B)) {
    below <- c(0, cumsum(tabulate(sample.int(n, n, replace = TRUE), n)))[position]
    cells <- cbind(rows, below + 1)
    tally[cells] <- tally[cells] + 1
  }
  cumulative <- t(apply(tally, 1, cumsum))
  alpha <- 1 - level
  list(Grid = grid,
       Lower = (apply(cumulative >= alpha / 2 * B, 1, which.max) - 1) / n,
       Upper = (apply(cumulative >= (1 - alpha / 2) * B, 1, which.max) - 1) / n,
       Level = level)
}

BootstrapBand <- BootstrapRecBand(BootstrapErrors, BootstrapSamplesNum, ConfidenceLevel)
