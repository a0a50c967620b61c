# Partial comparison on the high projects: those whose indicator (e.g. actual effort) lies at
# or above its prob quantile.
PartialHighProjects <- function(indicator, errors1, errors2, prob, B) {
  n <- min(length(indicator), length(errors1), length(errors2))
  indicator <- indicator[seq_len(n)]
  limit <- quantile(indicator, prob, names = FALSE)
  c(list(Limit = limit, Side = "high"),
    PartialComparisonOnProjects(indicator >= limit, errors1[seq_len(n)], errors2[seq_len(n)], B))
}
