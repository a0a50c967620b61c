# REC curves of the Scott-Knott clusters of the factor levels of the last run: one curve per
# cluster, drawn from the (untransformed) errors of the projects in its levels.
local({
  r <- ScottKnottFactorResult
  ids <- sort(unique(r$Clusters))
  members <- lapply(ids, function(id) r$Levels[r$Clusters == id])
  errors <- lapply(members, function(m) r$Errors[r$Factor %in% m])
  xlab <- "{xLabelText}"
  if (xlab == "") xlab <- "Error tolerance"
  RecCurvesPlot(errors, paste0("Cluster ", ids, ": level ", vapply(members, paste, "", collapse = ", ")),
                xlab = xlab, xlim = RecXLimits(0, "{xLimEnd}", errors),
                col = rep(palette(), length.out = length(errors)),
                main = "REC curves of the Scott-Knott clusters of the factor levels")
})
