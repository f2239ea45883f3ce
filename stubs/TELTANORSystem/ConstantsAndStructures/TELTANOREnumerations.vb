' Stand-in for the absent TELTANORSystem framework: enumerations. Names for the same form mode share one value.
Namespace ConstantsAndStructures.TELTANOREnumerations

    Public Enum DATA_FORM_MODE
        None = 0 : INIT = 0 : NO_MODE = 0 : dmNONE = 0 : EMPTY = 0 : Normal = 0
        ADD = 1 : ADD_MODE = 1 : DM_Add = 1 : ADD_FORM = 1
        CHANGE = 2 : CHANGE_MODE = 2 : EDMode_AddRecord = 2 : WRITE_MODE = 2
        INSPECT = 3 : INSPECT_MODE = 3 : VIEW = 3 : VIEW_MODE = 3 : DISPLAY_MODE = 3 : DM_View = 3 : eReadMode = 3 : READ_ONLY = 3 : UPDATE_MODE = 3
        EXTEND_MODE = 4
    End Enum

    Public Enum TELTANORStatusStripMode
        Normal = 0 : Standard = 0 : Display = 1 : Edit = 2 : msMessages = 3 : OnScreenOffline = 4
    End Enum

    Public Enum TELTANORCaptionlabelPosition
        None = 0 : KLCaptionNone = 0 : Left = 1 : alpLeftOf = 1 : KLCaptionLeft = 1 : Right = 2 : South = 3 : CpCenter = 4
    End Enum

    Public Enum TELTANORControlGrowToFitSpecs
        None = 0 : cgfgtNone = 0 : NoGrow = 0
    End Enum

    Public Enum TELTANORTextSpec
        None = 0 : All = 1 : Text = 2 : qtsText = 2 : Word = 3 : Alphanumeric = 4 : cpAlphaNumericMix = 4 : TextAndNumbers = 4 : Numerics = 5 : qtsInteger = 6
    End Enum

    Public Enum TELTANORDateTimeFormat
        DateOnly = 0 : eDateOnly = 0 : AmericanDate = 0 : SrMMddyyyy = 0 : MMYY = 1
    End Enum

    Public Enum TELTANORDateOnErrorSpecs
        Blank = 0 : UseNothing = 0 : ecZeroDate = 1 : KLPrefix = 2
    End Enum

    Public Enum TELTANORDatePickerStyle
        ApplicationInput = 0 : eFirstScheme = 0 : Numeric = 1 : qdpDefaulToNow = 2
    End Enum

    Public Enum STATES
        AL = 0 : AK : AZ : AR : CA : CO : CT : DE : DC : FL : GA : HI : ID : IL : [IN] : IA : KS : KY : LA : [ME] : MD
        MA = 21 : MI : MN : MS : MO : MT : NE : NV : NH : NJ : NM : NY : NC : ND : OH : OK : [OR] : PA : RI : SC : SD : TN : TX : UT : VT : VA : WA : WV : WI : WY
    End Enum

End Namespace
