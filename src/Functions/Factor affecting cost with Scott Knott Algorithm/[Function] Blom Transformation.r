# Blom transformation: normal scores of the ranks, qnorm((rank - 3/8) / (n + 1/4)); tied values
# share their mean rank.
BlomTransformation <- function(x) {
  qnorm((rank(x) - 3 / 8) / (length(x) + 1 / 4))
}
