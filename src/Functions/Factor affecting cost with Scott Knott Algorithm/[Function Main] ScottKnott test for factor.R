# Scott-Knott clustering of group means (base R).
# means: group means; varMean: variance of a group mean (ANOVA residual mean square / number of
# observations per group); dfError: residual degrees of freedom; alpha: significance level.
# The sorted means are split where the between-group sum of squares B0 is largest; the split is
# kept if lambda = pi / (2 (pi - 2)) * B0 / s0^2 exceeds the chi-square quantile with
# k / (pi - 2) degrees of freedom, and each part is split again the same way.
# Returns the cluster of each mean, in the order of means; cluster 1 holds the smallest means.
ScottKnottClusters <- function(means, varMean, dfError, alpha) {
  ord <- order(means)
  sorted <- as.vector(means)[ord]
  clusters <- integer(length(sorted))
  lastCluster <- 0
  splitGroup <- function(idx) {
    k <- length(idx)
    if (k > 1) {
      x <- sorted[idx]
      total <- sum(x)
      b0 <- vapply(seq_len(k - 1), function(j) {
        t1 <- sum(x[seq_len(j)])
        t1^2 / j + (total - t1)^2 / (k - j) - total^2 / k
      }, numeric(1))
      j <- which.max(b0)
      s0 <- (sum((x - mean(x))^2) + dfError * varMean) / (k + dfError)
      lambda <- pi / (2 * (pi - 2)) * b0[j] / s0
      if (!is.na(lambda) && lambda > qchisq(1 - alpha, k / (pi - 2))) {
        splitGroup(idx[seq_len(j)])
        splitGroup(idx[(j + 1):k])
        return(invisible(NULL))
      }
    }
    lastCluster <<- lastCluster + 1
    clusters[idx] <<- lastCluster
  }
  splitGroup(seq_along(sorted))
  result <- integer(length(sorted))
  result[ord] <- clusters
  result
}

# Shapiro-Wilk p-value of the ANOVA residuals; shapiro.test takes 3 to 5000 values, so larger
# sets are tested on a random sample of 5000, and NA is returned when it cannot be computed.
ScottKnottShapiro <- function(res) {
  if (length(res) > 5000) res <- sample(res, 5000)
  tryCatch(shapiro.test(res)$p.value, error = function(e) NA_real_)
}

# One-way ANOVA of the errors (optionally Blom-transformed) by the levels of a factor, and the
# Scott-Knott clusters of the levels at the given confidence level. With unequal level sizes the
# variance of a level mean uses the harmonic mean of the sizes. Levels are returned sorted by mean
# error.
ScottKnottFactor <- function(errors, factorValues, transformation, level) {
  n <- min(length(errors), length(factorValues))
  errors <- errors[seq_len(n)]
  factorValues <- factorValues[seq_len(n)]
  y <- errors
  if (transformation == 1) y <- BlomTransformation(y)
  levelValues <- sort(unique(factorValues))
  factorLevel <- factor(factorValues, levels = levelValues)
  fit <- aov(y ~ factorLevel)
  anovaTable <- summary(fit)[[1]]
  sumSq <- anovaTable[["Sum Sq"]]
  means <- tapply(y, factorLevel, mean)
  sizes <- tabulate(factorLevel, length(levelValues))
  clusters <- ScottKnottClusters(means, deviance(fit) / fit$df.residual * mean(1 / sizes),
                                 fit$df.residual, 1 - level)
  ord <- order(means)
  list(pFactor = anovaTable[["Pr(>F)"]][1], EtaFactor = sumSq[1] / sum(sumSq),
       pShapiro = ScottKnottShapiro(residuals(fit)),
       Levels = levelValues[ord], Clusters = clusters[ord], Means = as.vector(means)[ord],
       Errors = errors, Factor = factorValues)
}
