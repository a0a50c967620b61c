# REC curves of the errors of the projects at each level of the factor.
FactorRecSets <- list(FactorTwoLevelsTest$Level1, FactorTwoLevelsTest$Level2)
RecCurvesPlot(FactorRecSets, paste("Level", FactorTwoLevelsTest$Levels),
              xlab = "{ArErrorsName}", xlim = RecXLimits("{xLimBegin}", "{xLimEnd}", FactorRecSets),
              main = "REC curves of the two levels of the factor")
