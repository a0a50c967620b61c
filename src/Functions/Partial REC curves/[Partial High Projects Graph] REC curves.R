# REC curves of the two error samples on the high projects of the last partial comparison.
local({
  errors <- list(PartialResults$Errors1, PartialResults$Errors2)
  xlab <- "{xLabelText}"
  if (xlab == "") xlab <- "Error tolerance"
  RecCurvesPlot(errors, c("{Error1Name}", "{Error2Name}"), xlab = xlab,
                xlim = RecXLimits(0, "{xLimEnd}", errors),
                main = paste0("REC curves of the ", PartialResults$Count,
                              " high projects (indicator >= ", signif(PartialResults$Limit, 4), ")"))
})
