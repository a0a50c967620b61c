# Bootstrap distribution of the mean error left by the last bootstrap run, with its interval.
BootstrapDistributionPlot(BootstrapResult)
