# ScottKnottFactorResult stays in the session for the factor graphs. ConfidenceLevel is the
# dialog's confidence level, so the tests run at significance 1 - ConfidenceLevel.
ScottKnottFactorResult <- ScottKnottFactor(ArErrors, ArFactor, intBoolTransformation, ConfidenceLevel)

pValueFactor <- ScottKnottFactorResult$pFactor
EtaSquaredFactor <- ScottKnottFactorResult$EtaFactor
pValueShapiro <- ScottKnottFactorResult$pShapiro
LevelOfFactor <- ScottKnottFactorResult$Levels
ClustersOfFactor <- ScottKnottFactorResult$Clusters
