# REC curves of the Scott-Knott clusters of the last run: one curve per cluster, drawn from the
# pooled (untransformed) errors of the models in it.
local({
  ids <- sort(unique(ScottKnottResult$Clusters))
  members <- lapply(ids, function(id) ScottKnottResult$Names[ScottKnottResult$Clusters == id])
  errors <- lapply(members, function(m) unlist(ScottKnottResult$Errors[m], use.names = FALSE))
  xlab <- "{xLabelText}"
  if (xlab == "") xlab <- "Error tolerance"
  RecCurvesPlot(errors, paste0("Cluster ", ids, ": ", vapply(members, paste, "", collapse = ", ")),
                xlab = xlab, xlim = RecXLimits(0, "{xLimEnd}", errors),
                col = rep(palette(), length.out = length(errors)),
                main = "REC curves of the Scott-Knott clusters")
})
