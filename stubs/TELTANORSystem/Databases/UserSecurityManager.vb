' Stand-in for the absent TELTANORSystem framework's record types: user-security records.
Namespace Global.UserSecurityManager

    ''' <summary>Position-control security of the user; character 1 "Y" = enhanced mode.</summary>
    Public Structure USERSEC_POSCTL
        Public EnhancedMode As Boolean

        Public Sub New(record As String)
            EnhancedMode = Left(record, 1) = "Y"
        End Sub
    End Structure

    ' Types the program only declares fields of (a structure needs one instance member).
    Public Structure USERSEC_GUIPAF_DI : Private _unused As Byte : End Structure
    Public Structure USERSEC_GPP2TG : Private _unused As Byte : End Structure
    Public Structure USERSEC_GPP2PTD_N_REC : Private _unused As Byte : End Structure

End Namespace
