# ScottKnottResult stays in the session for the Scott-Knott graphs. ConfidenceLevel is the
# dialog's confidence level, so the tests run at significance 1 - ConfidenceLevel.
ScottKnottResult <- ScottKnottModels(ArArErrors, ArErrorsNames, intBoolTransformation, ConfidenceLevel)

pValueModels <- ScottKnottResult$pModels
pValueValidation <- ScottKnottResult$pProjects
EtaSquaredModels <- ScottKnottResult$EtaModels
EtaSquaredValidationSet <- ScottKnottResult$EtaProjects
pValueShapiro <- ScottKnottResult$pShapiro
Clusters <- ScottKnottResult$Clusters
VariableNames <- as.character(ScottKnottResult$Names)
