''' <summary>
''' The risk scale chosen for scoring; NotSet until a chart has been selected.
''' </summary>
Public Enum eRiskMatrixType
    NotSet = 0
    Scale_1_to_5 = 1
    Scale_1_to_10 = 2
End Enum
