# REC curves of the prediction model's errors and the mean model's errors.
RecCurvesPlot(list(MeanModelTest$Errors, MeanModelTest$MeanErrors),
              c("{ArPredictionModel}", "{ArMeanModel}"),
              xlim = RecXLimits("{xLimBegin}", "{xLimEnd}", list(MeanModelTest$Errors, MeanModelTest$MeanErrors)),
              main = "REC curves: prediction model and mean model")
