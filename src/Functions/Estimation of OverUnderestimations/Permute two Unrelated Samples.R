# One permutation of two unrelated samples: the pooled values are dealt at random into two
# groups of the original sizes.
PermuteTwoUnrelatedSamples <- function(x, y) {
  z <- sample(c(x, y))
  list(z[seq_along(x)], z[-seq_along(x)])
}
