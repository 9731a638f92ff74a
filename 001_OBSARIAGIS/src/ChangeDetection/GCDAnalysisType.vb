' Defines three named analysis options: SIMPLE, PROPAGATED and PROBABILITY.
Namespace ChangeDetection
Public Enum GCDAnalysisType
    SIMPLE
    PROPAGATED
    PROBABILITY
End Enum
End Namespace
