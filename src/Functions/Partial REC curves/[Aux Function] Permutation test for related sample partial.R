# Largest vertical distance between the REC curves of x and y, evaluated at the sorted pooled
# errors in grid (the two-sample Kolmogorov-Smirnov statistic D).
PartialMaxVerticalDeviation <- function(x, y, grid) {
  max(abs(findInterval(grid, sort(x)) / length(x) - findInterval(grid, sort(y)) / length(y)))
}

# Paired (related samples) permutation test of the REC curves of x and y with B replicates,
# plus the paired t-test and Wilcoxon signed-rank test.
PartialPermutationTestRelated <- function(x, y, B) {
  n <- length(x)
  grid <- sort(unique(c(x, y)))
  observed <- PartialMaxVerticalDeviation(x, y, grid)
  distribution <- vapply(seq_len(B), function(b) {
    swap <- PartialSwapIndices(n)
    x1 <- x
    y1 <- y
    x1[swap] <- y[swap]
    y1[swap] <- x[swap]
    PartialMaxVerticalDeviation(x1, y1, grid)
  }, numeric(1))
  list(Observed = observed,
       Distribution = distribution,
       PValue = (sum(distribution >= observed - 1e-12) + 1) / (B + 1),
       TTest = tryCatch(t.test(x, y, alternative = "two.sided", mu = 0, paired = TRUE)$p.value,
                        error = function(e) NA_real_),
       WilcoxTest = tryCatch(suppressWarnings(wilcox.test(x, y, alternative = "two.sided", mu = 0,
                                                          paired = TRUE)$p.value),
                             error = function(e) NA_real_))
}

# Compares the two error samples on the projects picked by chosen (a logical vector).
PartialComparisonOnProjects <- function(chosen, errors1, errors2, B) {
  e1 <- errors1[chosen]
  e2 <- errors2[chosen]
  c(list(Errors1 = e1, Errors2 = e2, Count = length(e1)), PartialPermutationTestRelated(e1, e2, B))
}
