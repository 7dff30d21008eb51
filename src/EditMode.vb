' Declares a two-member enumeration whose values are explicitly set to zero and one.
Option Explicit On

Public Enum EditMode
    emRawHTML = 0
    emHTMLDesign = 1
End Enum
