Public Class Enums
    ''' <summary>The input groups: the Data To Encode box, the Contact (MECARD) boxes and the
    ''' Common Encoding boxes.</summary>
    Public Enum TextBoxes
        Common
        DTE
        VCARD
    End Enum
End Class
