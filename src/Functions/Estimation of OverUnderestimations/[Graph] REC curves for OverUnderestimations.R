# REC curves of the errors of the under-estimated and the over-estimated projects.
OverUnderRecSets <- list(OverUnderEstimationPermutation$UnderestimatedErrors,
                         OverUnderEstimationPermutation$OverestimatedErrors)
RecCurvesPlot(OverUnderRecSets, c("Underestimated projects", "Overestimated projects"),
              xlab = "{ErrorArrayName}", xlim = RecXLimits("{xLimBegin}", "{xLimEnd}", OverUnderRecSets),
              main = "REC curves of under- and over-estimated projects")
