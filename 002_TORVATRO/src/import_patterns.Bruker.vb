Partial Public Class import_patterns

    ''' <summary>
    ''' Second argument of EBSDGetMapInfoData: the map information up to the pattern size
    ''' (EBSPWidth, EBSPHeight), 116 as the other Bruker reading passes it.
    ''' </summary>
    Private Enum MapInfoTypeID As Int32
        eEbsdMapInfoType_EBSP = 116
    End Enum

End Class
