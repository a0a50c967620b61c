# REC curves of the prediction models of the last Scott-Knott run (untransformed errors), in
# order of mean error, each labelled with its cluster.
local({
  errors <- lapply(ScottKnottResult$Names, function(m) ScottKnottResult$Errors[[m]])
  xlab <- "{xLabelText}"
  if (xlab == "") xlab <- "Error tolerance"
  RecCurvesPlot(errors, paste0(ScottKnottResult$Names, " (cluster ", ScottKnottResult$Clusters, ")"),
                xlab = xlab, xlim = RecXLimits(0, "{xLimEnd}", errors),
                col = rep(palette(), length.out = length(errors)),
                main = "REC curves of the prediction models")
})
