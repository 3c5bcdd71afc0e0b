' Stand-in for the Office core types (office.dll) that the PowerPoint calls take.
Namespace Microsoft.Office.Core

    Public Enum MsoTriState
        msoTrue = -1
        msoFalse = 0
        msoTriStateMixed = -2
    End Enum

    Public Enum MsoTextOrientation
        msoTextOrientationHorizontal = 1
    End Enum

    Public Enum MsoTextEffectAlignment
        msoTextEffectAlignmentCentered = 2
    End Enum

End Namespace
