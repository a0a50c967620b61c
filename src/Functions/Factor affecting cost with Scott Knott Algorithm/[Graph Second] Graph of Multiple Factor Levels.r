# REC curves of the factor levels of the last Scott-Knott run (untransformed errors), in order of
# mean error, each labelled with its cluster.
local({
  r <- ScottKnottFactorResult
  errors <- lapply(r$Levels, function(l) r$Errors[r$Factor == l])
  xlab <- "{xLabelText}"
  if (xlab == "") xlab <- "Error tolerance"
  RecCurvesPlot(errors, paste0("Level ", r$Levels, " (cluster ", r$Clusters, ")"),
                xlab = xlab, xlim = RecXLimits(0, "{xLimEnd}", errors),
                col = rep(palette(), length.out = length(errors)),
                main = "REC curves of the factor levels")
})
