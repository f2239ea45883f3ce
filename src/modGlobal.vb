Option Explicit On
Option Strict On

Imports System.ComponentModel

Imports TELTANORSystem.Databases
Imports TELTANORSystem.Databases.SelectRetrievedRecords

Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.TELTANORNetBase.TELTANORClass
Imports TELTANORSystem.TELTANORNetBase.TELTANORGlobal
Imports TELTANORSystem.TELTANORNetBase.CoreRoutines
Imports TELTANORSystem.TELTANORNetBase.SharedConstants

Imports TELTANORSystem.TELTANORNetBase.GridNET
Imports TELTANORSystem.TELTANORNetBase.TELTANORStatusStripManager

Imports TELTANORSystem.GUI.Controls
Imports TELTANORSystem.GUI.Controls.SharedClasses

Imports TELTANORSystem.ConstantsAndStructures
Imports TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations
Imports TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures

Module modGlobal

#Region "Global Variables"

    Friend __XDSBusy As Boolean
    Friend __GlobalSecurityFlag As String
    Friend _SalScheduleMode As PlacementMode

    Public Enum Program_Modes As Integer
        Inspect = 0
        Change = 1
        AddNew = 2
        AddFrom = 3
        Delete = 4
        Lookup = 5
    End Enum

    Friend Enum PlacementMode As Integer
        ''' <summary>
        ''' Numbering starts at 1, so _SalScheduleMode holds 0, which matches neither member, until
        ''' it is assigned.
        ''' </summary>
        Standard = 1
        Enhanced = 2
    End Enum

    Friend Enum ColorMode As Integer
        WindowsColors = 0
        BasicColors = 1
    End Enum

#End Region

#Region "Dates"

    ''' <summary>
    ''' This equals Date.MinValue, which is what Nothing gives for a Date in VB.
    ''' </summary>
    Public Const NULL_DATE As Date = #1/1/0001#
    ''' <summary>
    ''' isZeroDate and the MM/dd/yyyy formatters treat this value as a blank date.
    ''' </summary>
    Public Const NULL_DATE_SERVER As Date = #12/31/1899#
    Friend ZeroDate As Date = TELTANORDateTimePicker.ZERO_DATE

    Friend Structure SalarySchedule
        Dim District As String
        Dim Year As String
        Dim ScheduleNumber As String
        Dim ModelNumber As String
        Dim Name As String
        Dim Type As String
        Dim RFU As String
    End Structure

#End Region

    ''' <summary>
    ''' Standard function to convert a string to a Boolean.
    ''' </summary>
    ''' <param name="YesNo">String to be examined.</param>
    ''' <returns>True if the string indicates a "Yes" representation ("Y"/"Yes"/"T"/"True").</returns>
    Public Function HPYesNoToBoolean(ByVal YesNo As String) As Boolean
        '------------------------------------------------------------------------------------------------------
        '	Purpose:	Standard function to convert a String to a True Boolean.
        '	Inputs/Outputs:	Value of String representing Yes 
        ' Returns:          True - indicates Yes
        '------------------------------------------------------------------------------------------------------
        If YesNo Is Nothing Then Return False

        ' Matching ignores case but not spaces, so " Y" gives False. Empty or unknown text gives
        ' False.
        Select Case UCase(YesNo)
            Case "Y", "YES", "T", "TRUE"
                Return True
            Case Else
                Return False
        End Select

    End Function

    ''' <summary>
    ''' Standard function to convert a Boolean to a display string.
    ''' </summary>
    ''' <param name="theBoolean"></param>
    ''' <returns>If value passed is true a "Y" is returned otherwise "N".</returns>
    Public Function BooleanToHPYesNo(ByVal theBoolean As Boolean) As String
        Return CStr(IIf(theBoolean, "Y", "N"))
    End Function

    ''' <summary>
    ''' Converts a string to an integer; returns 0 if the string is not a valid integer.
    ''' </summary>
    Public Function SafeString2Integer(ByVal str As String) As Integer
        If str Is Nothing Then Return 0

        Dim result As Integer = 0
        ' Decimals such as "12.5", and values beyond the Integer range, both give 0.
        If Not Integer.TryParse(str, result) Then result = 0
        Return result
    End Function

    ''' <summary>
    ''' Converts an integer to its string representation.
    ''' </summary>
    Public Function Integer2String(ByVal theInt As Integer) As String
        Return CStr(theInt)
    End Function

    ''' <summary>
    ''' Checks whether a date falls within the fiscal year (7/1 - 6/30) ending in the given year.
    ''' </summary>
    ''' <param name="year">2 or 4 character year</param>
    ''' <param name="d">Date to be checked</param>
    Public Function IsDateInFiscalYear(ByVal year As String, ByVal d As Date) As Boolean
        If String.IsNullOrEmpty(Trim(year)) Then Return False
        If Not IsNumeric(year) Then Return False

        Dim fullYear As String = getFullYear(year)
        ' The fiscal year is named by its ending year. For example, "2024" runs from 7/1/2023
        ' through 6/30/2024, with both ends included.
        Dim endDate As Date = DateSerial(CInt(fullYear), 6, 30)
        Dim startDate As Date = DateSerial(CInt(fullYear) - 1, 7, 1)

        Return d >= startDate And d <= endDate
    End Function

    ''' <summary>
    ''' Checks whether a date represents one of the "zero" date values.
    ''' </summary>
    Public Function isZeroDate(ByVal myDate As Date) As Boolean
        Dim isIt As Boolean = False
        ' Three sentinels count as no date: 12/31/1899, 1/1/0001 (the same as NULL_DATE) and the
        ' picker's ZERO_DATE.
        If myDate = NULL_DATE_SERVER Or myDate = Date.MinValue Or myDate = TELTANORDateTimePicker.ZERO_DATE Then
            isIt = True
        Else
            isIt = False
        End If
        Return isIt
    End Function

    ''' <summary>
    ''' Checks whether a date string represents one of the "zero" date values; invalid dates are treated as zero dates.
    ''' </summary>
    Public Function isZeroDate(ByVal myString As String) As Boolean
        Dim myDate As Date
        Try
            myDate = CDate(myString)
        Catch ex As Exception
            ' Any text CDate cannot read counts as a zero date, so blank and malformed input look
            ' the same to the caller.
            Return True
        End Try
        Return isZeroDate(myDate)
    End Function

    Public Function IsNumberKey(ByVal key As Keys) As Boolean
        Select Case key
            ' These ranges expect a bare key code. A KeyData value carrying Shift, Control or Alt
            ' bits falls outside them and returns False.
            Case Keys.D0 To Keys.D9, Keys.NumPad0 To Keys.NumPad9
                Return True
            Case Else
                Return False
        End Select
    End Function

    Public Function IsFunctionKey(ByVal key As Keys) As Boolean
        Select Case key
            ' The same bare key code is expected here. F1 to F24 are contiguous in the Keys
            ' enumeration.
            Case Keys.F1 To Keys.F24
                Return True
            Case Else
                Return False
        End Select
    End Function

    Public Function IsNavigationKey(ByVal key As Keys) As Boolean
        Select Case key
            Case Keys.CapsLock, Keys.Escape, Keys.PageUp, Keys.PageDown, Keys.End, Keys.Home, _
                 Keys.Left, Keys.Up, Keys.Right, Keys.Down, Keys.Insert, Keys.Delete, Keys.NumLock
                Return True
            Case Else
                Return False
        End Select
    End Function

#Region "PHONES"
    ''' <summary>
    ''' Converts data from a string type to a PhoneInfo structure type.
    ''' Raises an exception of thrown.
    ''' </summary>
    ''' <returns>A PhoneInfo structure</returns>
    Friend Function StringToPhoneInfo(ByVal pAreaCode As String, ByVal pNumber As String, ByVal pExtension As String) As PHONEINFO
        ' Only Number is set on the returned PHONEINFO. The three strings are stored as given,
        ' without checks.
        Return New PHONEINFO With {.Number = New PHONENUMBER() With {.AreaCode = pAreaCode, .Number = pNumber, .Extension = pExtension}}

    End Function
#End Region

#Region "Utility Functions"

    ''' <summary>
    ''' Function to convert an integer value in the format HHmmssms to a time string value.
    ''' </summary>
    ''' <param name="iTime">Integer representing the time</param>
    ''' <param name="sFormat">Display Format for the time; use the returned string value to set a controls default value.</param>
    ''' <returns>String value of time, defaulted to 12:00:00 to indicate an invalid value.</returns>
    Function HPTimetoStrMulti(ByVal iTime As Integer, Optional ByVal sFormat As String = "HH:mm:ss") As String
        '---------------------------------------------------------------------------------------------------------------------------------
        '	Purpose:	Converts data from an Integer type to a String type.
        '	Inputs/Outputs: iTime As Int16 or Int32
        '                   iFormat as String; format option - HH:mm:ss, hh:mm:ss.ms
        '	Returns:	String HH:MM:SS if options selected
        '                  Error: 12:00:00
        '---------------------------------------------------------------------------------------------------------------------------------
        Dim sTime As New System.Text.StringBuilder
        Dim sResult As String

        Try
            ' A format with no ':' returns "", not the error string. A Nothing format throws and
            ' lands in the Catch, which returns "12:00:00".
            If sFormat.Contains(":") = False Then Return ""

            Dim TimeArr() As String = sFormat.ToLower.Split(CChar(":"))
            Dim CheckArr() As String = {"hh", "mm", "ss", "ms"}
            Dim IsValidTimeFormat As Boolean = True
            Dim HoldTimeArr As New SortedList(Of String, String)

            'Add Leading zeros 
            Dim sHour As String = iTime.ToString
            ' The input must be the full HHmmssms form. A six-digit HHMMSS value such as 130545
            ' pads to "00130545" and reads as hh=00, mm=13, ss=05, ms=45.
            sHour = sHour.PadLeft(8, CChar("0"))

            '	Check for valid format options
            For Each s As String In TimeArr
                ' Only hh, mm, ss and ms are accepted, in any order, and a token may repeat. Any
                ' other token makes the whole result "12:00:00".
                If Array.IndexOf(CheckArr, s) < 0 Then IsValidTimeFormat = False
            Next

            If Not IsValidTimeFormat Then Return "12:00:00"
            ' A time of zero is reported the same way as an invalid one.
            If sHour = "00000000" Then Return "12:00:00"

            ' For example, 13054512 gives hh=13, mm=05, ss=45, ms=12. With the default format this
            ' yields "13:05:45", in 24-hour form, because the format was lowercased.
            HoldTimeArr.Add("hh", Mid(sHour, 1, 2))
            HoldTimeArr.Add("mm", Mid(sHour, 3, 2))
            HoldTimeArr.Add("ss", Mid(sHour, 5, 2))
            HoldTimeArr.Add("ms", Mid(sHour, 7, 2))
            For Each s As String In TimeArr
                sTime.Append(HoldTimeArr.Item(s))
                sTime.Append(":"c)
            Next
            sResult = sTime.ToString.TrimEnd(CChar(":"))
        Catch ex As Exception
            sResult = "12:00:00"
        End Try

        Return sResult

    End Function

    ''' <summary>
    ''' Converts data from an Integer type to a HH:MM:SS time type.
    ''' </summary>
    ''' <param name="intTime">Input - Integer in the form HHMMSS (or HHMMSSms)</param>
    ''' <param name="IncludeSeconds">Optional,default=True</param>
    ''' <param name="AMPM">Optional showing time as PM is >= to 120000</param>
    ''' <param name="ReturnValueIfZero">If value is zero, substitute returnvalueifzero</param>
    ''' <returns>String</returns>
    Public Function HPTimeToStr( _
     ByVal intTime As Integer, _
     Optional ByVal IncludeSeconds As Boolean = True, _
     Optional ByVal AMPM As Boolean = True, _
     Optional ByVal ReturnValueIfZero As String = "") As String
        '---------------------------------------------------------------------------------------------
        'INPUTS
        'inttime        INPUT    integer in the form of HHMMSS
        'IncludeSeconds INPUT    Include seconds in the returned string
        'AMPM           INPUT    Return value in 12-hr format with AM/PM

        '--- VARIABLES
        Dim Hours As Integer
        Dim Minutes As Integer
        Dim Seconds As Integer
        Dim MicroSeconds As Integer
        Dim timeString As String


        Try
            ' Zero and a caught exception both return ReturnValueIfZero, so a caller cannot tell
            ' them apart.
            If intTime = 0 Then Return ReturnValueIfZero

            ' For HHMMSS input, 143015 gives Hours=14, Minutes=30, Seconds=15, which is "2:30:15
            ' PM" with the defaults.
            Hours = intTime \ 10000
            Minutes = (intTime - (Hours * 10000)) \ 100
            Seconds = Fix(intTime - ((Hours * 10000)) - (Minutes * 100))
            timeString = " AM"

            ' Hours reach 100 only when intTime has seven or more digits, meaning it is in
            ' HHMMSSms form. For example, 14301599 returns "14:30:15.99". This branch ignores both
            ' AMPM and IncludeSeconds.
            If Hours >= 100 Then
                Hours = intTime \ 1000000
                Minutes = (intTime - (Hours * 1000000)) \ 10000
                Seconds = (intTime - (Hours * 1000000) - (Minutes * 10000)) \ 100
                MicroSeconds = Fix(intTime - ((Hours * 1000000)) - (Minutes * 10000) - (Seconds * 100))
                Return Hours.ToString & ":" & Format(Minutes, "00") & ":" & Format(Seconds, "00") & "." & Format(MicroSeconds, "00")
            End If

            If AMPM Then
                ' Hour 0 shows as 12 AM.
                If Hours = 0 Then
                    Hours = 12
                ElseIf Hours >= 24 Then
                    Hours = Hours - 24
                    If Hours = 0 Then Hours = 12
                ElseIf Hours >= 12 Then
                    timeString = " PM"
                End If
                If Hours > 12 Then Hours = Hours - 12
            Else
                timeString = ""
            End If

            If IncludeSeconds Then
                Return Hours.ToString & ":" & Format(Minutes, "00") & ":" _
                 & Format(Seconds, "00") & timeString
            Else
                Return Hours.ToString & ":" & Format(Minutes, "00") & timeString
            End If


        Catch Exc As Exception
            ' FAILSAFE
        End Try
        Return ReturnValueIfZero

    End Function

    ''' <summary>
    ''' Converts Date object values into a string, dates initialized to zero will be returned as spaces.
    ''' </summary>
    ''' <return>MM/dd/yyyy</return>
    Friend Function getMMDDYYYYDateFromDate(ByVal theDate As Date) As String
        ' Only 12/31/1899 is blanked. Date.MinValue and ZERO_DATE format as ordinary dates. Ten
        ' spaces keep the width of "MM/dd/yyyy".
        If theDate.CompareTo(CDate("12/31/1899")) = 0 _
         Then Return Space(10)

        Return theDate.ToString("MM/dd/yyyy")

    End Function

    ''' <summary>
    ''' Converts Date object values into a string , dates initialized to zero will be returned as spaces.
    ''' </summary>
    ''' <return>MMddyyyy</return>
    Friend Function getMMDDYYYYFromDate(ByVal theDate As Date) As String
        ' Eight spaces match the width of "MMddyyyy".
        If theDate.CompareTo(CDate("12/31/1899")) = 0 _
         Then Return Space(8)

        Return theDate.ToString("MMddyyyy")

    End Function

    ''' <summary>
    ''' Converts Date object values into a string.
    ''' </summary>
    ''' <param name="theDate"></param>
    ''' <returns>CCYYMMDD</returns>
    ''' <remarks></remarks>
    Friend Function getCCYYMMDDStringFromDate(ByVal theDate As Date) As String

        ' Any date at or before ZERO_DATE, including Date.MinValue, gives "00000000". For example,
        ' 3/5/2024 gives "20240305".
        If theDate <= TELTANORDateTimePicker.ZERO_DATE Then
            Return New String("0"c, 8)
        End If

        Return theDate.ToString("yyyyMMdd")

    End Function

    ''' <summary>
    ''' Converts date string values into a string.
    ''' </summary>
    ''' <param name="theString"></param>
    ''' <returns>Date</returns>
    ''' <remarks></remarks>
    Friend Function getDateFromCCYYMMDDString(ByVal theString As String) As Date

        If theString Is Nothing Then Return TELTANORDateTimePicker.ZERO_DATE
        If String.IsNullOrEmpty(theString) Then Return TELTANORDateTimePicker.ZERO_DATE
        ' Inputs that are Nothing, empty or shorter than eight characters return ZERO_DATE.
        If theString.Length < 8 Then Return TELTANORDateTimePicker.ZERO_DATE

        Dim result As Date
        theString = theString.Substring(0, 8)

        Try
            ' Only the first eight characters are read, so any trailing text such as a time is
            ' ignored.
            result = New Date(CInt(theString.Substring(0, 4)), CInt(theString.Substring(4, 2)), CInt(theString.Substring(6, 2)))
            Return result
        Catch ex As Exception

        End Try
        ' A string of eight or more characters that is not a valid yyyyMMdd date returns Date's
        ' default of 1/1/0001, not ZERO_DATE. isZeroDate accepts both.
        Return result

    End Function

    ''' <summary>
    ''' Splits a string in array of substrings whose lengths conform to an amount specified.
    ''' </summary>
    ''' <param name="theString"></param>
    ''' <param name="theSize"></param>
    ''' <returns>String() or Nothing if unable to split string correctly</returns>
    ''' <remarks></remarks>
    Friend Function SplitStringIntoFixedSizeStringArray(ByVal theString As String, ByVal theSize As Integer) As String()

        If theString Is Nothing Then Return Nothing
        ' A size of zero, or one that covers the whole string, returns the string as a single
        ' element. An empty string gives {""}.
        If theSize = 0 Then Return New String() {theString}
        If theSize >= theString.Length Then Return New String() {theString}

        Dim theArray As String() = Nothing
        ' For example, "ABCDEFG" with size 3 gives 3 pieces: "ABC", "DEF" and "G". Only the last
        ' piece can be short.
        Dim arrayUPB As Integer = CInt(Math.Ceiling(theString.Length / theSize))
        Dim remainingLength As Integer = theString.Length
        ReDim theArray(arrayUPB - 1)
        Dim charsTaken As Integer = 0

        For i As Integer = 0 To arrayUPB - 1
            If (remainingLength - charsTaken) >= theSize Then
                theArray(i) = theString.Substring(charsTaken, theSize)
            Else
                theArray(i) = theString.Substring(charsTaken)
            End If
            charsTaken += theSize
        Next

        Return theArray

    End Function

    ''' <summary>
    ''' Applies the given style to all TELTANORDateTimePickers on a form.
    ''' </summary>
    ''' <param name="theForm">Form that contains the date pickers</param>
    ''' <param name="theStyle">Style enumeration</param>
    Friend Sub ChangeDatePickerStyle(ByVal theForm As Form, ByVal theStyle As TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDatePickerStyle)

        Dim ctls As ArrayList = getAllControlsOnForm(theForm)
        If ctls Is Nothing Then Exit Sub
        For Each ctl As Control In ctls

            ' This is an exact type match, so controls derived from TELTANORDateTimePicker are
            ' left alone.
            If ctl.GetType() Is GetType(TELTANORDateTimePicker) Then
                TryCast(ctl, TELTANORDateTimePicker).Style = theStyle
            End If

        Next

    End Sub

    ''' <summary>
    ''' Clears all dates that are TELTANORDateTimePickers
    ''' on the form (W/o containers)
    ''' </summary>
    ''' <param name="theForm">Form that contains the dates</param>
    ''' <remarks></remarks>
    Public Sub ClearDatesOnForm(ByRef theForm As Form)

        Dim formCtrls As ArrayList = getAllControlsOnForm(theForm)
        For Each ctrl As Control In formCtrls

            If ctrl.GetType Is GetType(TELTANORDateTimePicker) Then
                Dim dtp As TELTANORDateTimePicker = DirectCast(ctrl, TELTANORDateTimePicker)

                If dtp.Value = Today Then
                    Dim theTomorrow As Date = DateAdd(DateInterval.Day, 1, Today)
                    dtp.Value = theTomorrow
                End If

                dtp.ClearDate()
                dtp = Nothing
            End If
        Next

    End Sub

    ''' <summary>
    ''' Clears all dates that are TELTANORDateTimePickers on the form (W/o containers)
    ''' </summary>
    ''' <param name="theForm">Form that contains the dates</param>
    ''' <remarks></remarks>
    Public Sub ClearDatesOnForm(ByRef theForm As Form, ByVal skipIfUnEditable As Boolean)

        Dim formCtrls As ArrayList = getAllControlsOnForm(theForm)
        For Each ctrl As Control In formCtrls

            If ctrl.GetType Is GetType(TELTANORDateTimePicker) Then
                Dim dtp As TELTANORDateTimePicker = DirectCast(ctrl, TELTANORDateTimePicker)

                If skipIfUnEditable AndAlso Not dtp.Editable Then
                    ' does nothing
                Else
                    With dtp

                        If .Value = Today Then
                            Dim theTomorrow As Date = DateAdd(DateInterval.Day, 1, Today)
                            .Value = theTomorrow
                        End If

                        .ClearDate()

                    End With
                End If
            End If
        Next

    End Sub

    ''' <summary>
    ''' Refreshes the ArrayList of all controls on a given form.
    ''' </summary>
    ''' <param name="theForm">Container's parent form</param>
    ''' <returns>ArrayList of Controls within the given form.</returns>
    ''' <remarks></remarks>
    Public Function getAllControlsOnForm(ByVal theForm As Form) As ArrayList

        Return getAllControlsOnContainer(theForm, True)

    End Function

    ''' <summary>
    ''' Puts all controls in Form/panel/groupbox, etc. in an ArrayList returned by the function.
    ''' </summary>
    ''' <param name="container">Form/Panel/Groupbox/other container.</param>
    ''' <param name="reset">This should be boolean initialized to "true" unless an associate function also calls this one.</param>
    ''' <returns>ArrayList of controls on the container.</returns>
    ''' <remarks>Overcomes the lack of .AllControls Array in Winforms 1.1</remarks>
    Public Function getAllControlsOnContainer(ByVal container As Control _
      , ByVal reset As Boolean) As ArrayList

        'Well, just re-loop thru the entire container and get all the controls
        'there may be a way to keep some kinda counter to determine if there are
        'additional controls, but for now, this is not time critical

        Static ctrlsOnForm As ArrayList = New ArrayList
        ' The list is Static, so every call shares one ArrayList. Passing reset = True starts a
        ' new list. Passing False appends to whatever list the last call built, so outside callers
        ' should always pass True. False is meant only for the recursive call below.
        If reset Then ctrlsOnForm = New ArrayList

        'Preps a list of all the controls on the form
        For Each ctrl As Control In container.Controls
            If ctrl.Controls.Count = 0 Then
                'no children, lets add what we have to the list
                ctrlsOnForm.Add(ctrl)
            Else
                'more children, we add this control
                'to the list and then recall this function
                ctrlsOnForm.Add(ctrl)
                ' The recursive call appends to the same static list and ignores the return value.
                ' The result is depth-first: each container comes before its own children.
                getAllControlsOnContainer(ctrl, False)
            End If
        Next

        'will be called by the parent, we populate the list at this level and return
        Return ctrlsOnForm
    End Function

    ''' <summary>
    ''' Return an array of the menu items (top-level) used by all the menu strips on a given form.
    ''' </summary>
    ''' <param name="theForm">Form to be examined.</param>
    ''' <returns>ArrayList of objects</returns>
    ''' <remarks></remarks>
    Public Function getAllMenuItemsOnForm(ByVal theForm As Form) As ArrayList

        Dim ctls As ArrayList = getAllControlsOnForm(theForm)
        Dim theMenuItems As New ArrayList

        For Each ctrl As Control In ctls
            ' An exact type match, so only plain MenuStrip controls are read.
            If ctrl.GetType Is GetType(MenuStrip) Then
                theMenuItems.AddRange(GetAllMenuItemsOnMenuStrip(DirectCast(ctrl, MenuStrip), True))
            End If
        Next

        Return theMenuItems

    End Function

    ''' <summary>
    ''' Puts objects in a menu strip in an ArrayList returned by the function.
    ''' </summary>
    ''' <param name="theMenuStrip">MenuStrip object to be reviewed.</param>
    ''' <param name="reset"></param>
    ''' <returns>ArrayList of objects on the MenuStrip</returns>
    ''' <remarks></remarks>
    Public Function GetAllMenuItemsOnMenuStrip(ByVal theMenuStrip As MenuStrip, ByVal reset As Boolean) As ArrayList

        Static theItemsOnMenuStrip As ArrayList = New ArrayList
        If reset Then theItemsOnMenuStrip = New ArrayList

        For Each theItem As ToolStripItem In theMenuStrip.Items
            ' Each top-level item is expanded with reset = True, and its results are copied out
            ' with AddRange. Only the items beneath each top-level item are collected; the
            ' top-level items themselves are not added.
            theItemsOnMenuStrip.AddRange(GetAllMenuItemsOnToolStripItem(theItem, True))
        Next

        Return theItemsOnMenuStrip
    End Function

    ''' <summary>
    ''' Puts all the MenuItems within a MenuItem in an ArrayList returned by the function.
    ''' </summary>
    ''' <param name="theToolStripItem">ToolStripItem that needs to be parsed.</param>
    ''' <param name="reset">Initialize to true unless recursively called within the same item.</param>
    ''' <returns>ArrayList of MenuItems within the given one.</returns>
    ''' <remarks>Menu items can themselves act as container for other menu items.</remarks>
    Public Function GetAllMenuItemsOnToolStripItem(ByVal theToolStripItem As ToolStripItem, ByVal reset As Boolean) As ArrayList

        Static theItemsOnMenuItem As ArrayList = New ArrayList
        Dim theItem As ToolStripMenuItem

        If reset Then theItemsOnMenuItem = New ArrayList

        ' Every item passed in must be a ToolStripMenuItem, or DirectCast throws
        ' InvalidCastException.
        theItem = DirectCast(theToolStripItem, ToolStripMenuItem)
        For Each tsi As ToolStripItem In theItem.DropDownItems
            ' Separators and other non-menu items in a dropdown are skipped, along with anything
            ' beneath them.
            Dim item As ToolStripMenuItem = TryCast(tsi, ToolStripMenuItem)

            If item IsNot Nothing Then
                If item.DropDownItems.Count = 0 Then
                    theItemsOnMenuItem.Add(item)
                Else
                    theItemsOnMenuItem.Add(item)
                    GetAllMenuItemsOnToolStripItem(item, False)
                End If
            End If

        Next

        Return theItemsOnMenuItem
    End Function

    ''' <summary>
    ''' Converts DATA_FORM_MODE enumeration value into string display 
    ''' </summary>
    Friend Function ModeString(ByVal mode As DATA_FORM_MODE) As String
        ' This is called with the system mode being effective.
        Dim sMode As String = ""

        Select Case mode
            Case DATA_FORM_MODE.ADD_MODE
                sMode = "Add"
            Case DATA_FORM_MODE.CHANGE_MODE
                sMode = "Change"
            Case DATA_FORM_MODE.EXTEND_MODE
                sMode = "Extend"
            Case DATA_FORM_MODE.INSPECT_MODE
                sMode = "Inspect"
        End Select
        ' Any mode not listed returns "".
        Return sMode
    End Function

    ''' <summary>
    ''' Formats a string value into a 3-2-4 formatted ssn.
    ''' </summary>
    ''' <param name="ssn">String containing the string.</param>
    ''' <returns>char size 11 in form 999-99-9999.</returns>
    ''' <remarks></remarks>
    Friend Function FormatSSN(ByVal ssn As String) As String

        If ssn Is Nothing Then Return Nothing
        Dim sb As New System.Text.StringBuilder
        ' Digits only are expected. For example, "123456789" gives "123-45-6789". Short input
        ' still gets both dashes, so "12345" gives "123-45-".
        sb.Append(Mid(ssn, 1, 3))
        sb.Append("-")
        sb.Append(Mid(ssn, 4, 2))
        sb.Append("-")
        sb.Append(Mid(ssn, 6, 4))
        Return sb.ToString()

    End Function


    ''' <summary>
    ''' Converts a formatted SSN value into an unformatted one.
    ''' </summary>
    ''' <param name="formattedValue">Formatted SSN value</param>
    ''' <returns>String value of 9 digits</returns>
    ''' <remarks></remarks>
    Friend Function UnformatSSN(ByVal formattedValue As String) As String

        If formattedValue Is Nothing Then Return Nothing
        Dim ssn As New System.Text.StringBuilder
        Dim result As String = Nothing
        Try
            With ssn
                ' The input must have its dashes at positions 4 and 7. For example, "123-45-6789"
                ' gives "123456789".
                .Append(Mid(formattedValue, 1, 3))
                .Append(Mid(formattedValue, 5, 2))
                .Append(Mid(formattedValue, 8, 4))
            End With
            result = ssn.ToString()
        Catch ex As Exception
            result = Nothing
        End Try
        Return result

    End Function

    ''' <summary>
    ''' INDIRECT WRAPPER!!! more of an alias so that indirect call to coreroutine not necessary
    ''' </summary>
    ''' <param name="value">Value that needs to be checked</param>
    ''' <returns>4-digit year</returns>
    ''' <remarks></remarks>
    Friend Function getFullYear(ByVal value As String) As String
        Try
            ' Any exception here becomes Nothing for the caller.
            Return CoreRoutines.getFullYear(value)
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Ensures all site numbers pass thru some uniform formatting
    ''' </summary>
    ''' <param name="value">Value that needs to be formatted</param>
    ''' <returns>String in the form #0</returns>
    Friend Function ProcessSiteNumber(ByVal value As String) As String
        Try
            ' "#0" drops leading zeros, so "07" gives "7". CInt rounds a decimal, so "7.6" gives
            ' "8". Text that cannot be converted returns Nothing.
            Return Format(CInt(value), "#0")
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Converts the numeric string based on No of decimals and max length of the field.
    ''' </summary>
    ''' <param name="theValue"></param>
    ''' <param name="noOfDecimals"></param>
    ''' <param name="maxLength"></param>
    ''' <returns>Formatted numeric string value; null if exceptions.</returns>
    Friend Function GetFormattedNumericValue(ByVal theValue As String, ByVal noOfDecimals As Integer, ByVal maxLength As Integer) As String
        If noOfDecimals < 0 Then Return Nothing
        If maxLength <= 0 Then Return Nothing
        If noOfDecimals > maxLength Then Return Nothing

        Try

            Dim theNumber As Double = 0
            Dim theNumber2 As Integer = 0
            Dim theFormatString As String = Nothing
            Dim theNewValue As String = Nothing
            If noOfDecimals > 0 Then
                ' The TryParse result is not checked, so unparseable text formats as zero, for
                ' example "0.00".
                Double.TryParse(theValue, theNumber)
                theFormatString = "0." & New String("0"c, noOfDecimals)
                theNewValue = Format(theNumber, theFormatString)
            Else
                Integer.TryParse(theValue, theNumber2)
                ' With no decimals, the value is zero-padded to maxLength, one less for a minus
                ' sign. For example, "42" with maxLength 5 gives "00042".
                theFormatString = New String("0"c, If(theNumber2 < 0, Math.Max(maxLength - 1, 1), maxLength))
                theNewValue = Format(theNumber2, theFormatString)
            End If

            ' Overflow is cut from the left, so the rightmost characters are kept. For example,
            ' "1234.50" with maxLength 5 becomes "34.50". In decimal mode, the point counts toward
            ' maxLength.
            If theNewValue.Length > maxLength Then
                Dim substringIndex As Integer = theNewValue.Length - maxLength
                theNewValue = theNewValue.Substring(substringIndex)
            End If
            Return theNewValue

        Catch ex As Exception
            Return Nothing
        End Try

    End Function


#End Region

#Region "CONTROL SETUPS"

    Public Sub SetupMenuAndButton( _
      ByVal tsm As ToolStripMenuItem _
      , ByVal tsb As ToolStripButton _
      , ByVal Iconname As String _
      , Optional ByVal IconnameForTsb As String = "" _
     , Optional ByVal tscm As ToolStripMenuItem = Nothing)

        Try
            'alter the icon size for menu and toolbar
            If Trim(Iconname) <> "" Then tsm.Image = CType(GetTELTANORIcon(Iconname).ToBitmap, Image)
            If tscm IsNot Nothing Then
                ' This runs after tsm.Image may have been replaced above, so the context item
                ' copies the new icon.
                tscm.Image = tsm.Image
                tscm.Text = tsm.Text
                tscm.ShortcutKeyDisplayString = tsm.ShortcutKeyDisplayString
            End If


            If tsb Is Nothing Then Exit Sub

            If tsb.DisplayStyle = ToolStripItemDisplayStyle.ImageAndText _
            OrElse tsb.DisplayStyle = ToolStripItemDisplayStyle.Image Then
                ' A separate toolbar icon is loaded only when it names a different icon from the
                ' menu's.
                If IconnameForTsb <> "" _
                AndAlso IconnameForTsb <> Iconname Then
                    tsb.Image = CType(GetTELTANORIcon(IconnameForTsb).ToBitmap, Image)
                Else
                    tsb.Image = tsm.Image
                End If
            End If
            If tsb.DisplayStyle = ToolStripItemDisplayStyle.ImageAndText _
            OrElse tsb.DisplayStyle = ToolStripItemDisplayStyle.Text Then
                tsb.Text = tsm.Text
            End If
            If tsm.ShortcutKeyDisplayString = "" Then
                ' The '&' mnemonic markers are removed. For example, "&Save" with shortcut
                ' "Ctrl+S" gives the tooltip "Save [Ctrl+S]". Any exception is swallowed, so
                ' assignments made before it stay in place.
                tsb.ToolTipText = Replace(tsm.Text, "&", "")
            Else
                tsb.ToolTipText = Replace(tsm.Text, "&", "") _
                  & " [" & tsm.ShortcutKeyDisplayString & "]"
            End If
        Catch ex As Exception

        End Try

    End Sub

#End Region

#Region "DATA LOADS"

    ''' <summary>
    ''' Loads all the allowed districts in the District Dropdown
    ''' Also sets the current database to user database.
    ''' Shuts down application if ControlProgram error occurs
    ''' </summary>
    ''' <param name="cbo">Combobox object that holds the district</param>
    Public Sub LoadDistrictDropdown(ByRef cbo As TELTANORComboBox, Optional ByVal includeBlank As Boolean = False)

        Dim dist As String = Nothing
        Dim message As New System.Text.StringBuilder

        With cbo
            .Items.Clear()
            If includeBlank Then
                ' The blank entry is a single space, not "", and it is always item 0.
                dist = " "
                .Items.Add(dist)
            End If

            For Each rec As KeyValuePair(Of String, IMasterfileRetriever) In _DistrictsDictionary
                If IsDistrictAllowed(rec.Key) Then
                    ' Permission is checked on the dictionary key, but the text shown is the
                    ' record's No. It must be a PERPAY.DISTRICT, or CType throws. A No already in
                    ' the list is not added twice.
                    dist = (CType(rec.Value, PERPAY.DISTRICT)).No
                    If Not .Items.Contains(dist) Then .Items.Add(dist)
                End If
            Next

            ' Rule # 74491 Validation to ensure security record does not block district database
            If .Items.Count = 0 Then
                With message
                    .AppendLine("Your system is not configured correctly to view employee data.")
                    .AppendLine()
                    .AppendLine("Specific cause: District masterfile couldn't be retrieved")
                    ' The End that follows stops the whole application at once. The user sees this
                    ' box and the program closes.
                    MsgBox(message.ToString, vbOKOnly Or vbCritical, "HR California Retirement")
                    End
                End With
            End If

            Dim loginDistIndex As Integer = -1
            For idx As Integer = 0 To .Items.Count - 1
                ' The match is on exact text, so a stored "5" will not select a district listed as
                ' "05". The first match selects the item and leaves the sub.
                If CStr(.Items(idx)) = UserDiNo Then
                    .SelectedIndex = idx
                    loginDistIndex = idx
                    Return
                End If
            Next

            ' This is reached only when no item matched, because a match returns from inside the
            ' loop. As above, End closes the application.
            If loginDistIndex < 0 Then
                ' Rule # 74491 Validation to ensure security record does not block district database
                With message
                    .AppendLine("Your system is not configured correctly to view employee data.")
                    .AppendLine()
                    .AppendLine("Specific cause: Logon district not found in masterfile records")
                    MsgBox(message.ToString, vbOKOnly Or vbCritical, "HR California Retirement")
                    End
                End With
            End If

        End With
    End Sub

    Public Function GetDistrictString() As String

        ' The result is Static and is built once per process. Later changes to UserDiNo or
        ' UserDiName are not reflected. An empty result is rebuilt on each call.
        Static distInfo As String = ""
        If distInfo <> "" Then Return distInfo

        Dim theDI As String = Format(UserDiNo, "")
        Dim theDiName As String = Format(UserDiName, "")

        ' For example, "12" with name "North" gives "12 - North". "12" with a blank name gives
        ' "District 12". A non-numeric number gives just the name.
        If IsNumeric(theDI) AndAlso Not BlankStringValue(theDiName.Trim) Then
            distInfo = theDI & " - " & theDiName
        ElseIf IsNumeric(theDI) Then
            distInfo = "District " & theDI
        Else
            distInfo = theDiName
        End If

        Return distInfo
    End Function

    ''' <summary>
    ''' Retrieves a specific PERPAY record from the master list.
    ''' </summary>
    ''' <param name="District">Database district number.</param>
    ''' <returns>DISTRICT structure representing record. If not found, returns Nothing</returns>
    Friend Function GetDistrict_PERPAY(ByVal District As String) As PERPAY.DISTRICT

        If Not _DistrictsDictionary.ContainsKey(District) Then Return Nothing

        Try
            ' A stored value that is not a PERPAY.DISTRICT fails the cast and returns Nothing.
            GetDistrict_PERPAY = CType(_DistrictsDictionary.Item(District), PERPAY.DISTRICT)
        Catch ex As Exception
            GetDistrict_PERPAY = Nothing
        End Try
    End Function

    ''' <summary>
    ''' Retrieves a specific GLDSYS record from the master list.
    ''' </summary>
    ''' <param name="District">Database district number.</param>
    ''' <returns>DISTRICT structure representing record. If not found, returns Nothing</returns>
    Friend Function GetDistrict_GLDSYS(ByVal District As String) As GLDSYS.DISTRICT

        If Not _DistrictsDictionary.ContainsKey(District) Then Return Nothing
        ' Only the cached CurrentDistRecord is ever returned. A different district or year gives
        ' Nothing, even when the dictionary holds that district.
        If CurrentDistRecord.No <> District OrElse CurrentDistRecord.YrNo <> UserYear Then Return Nothing

        Try
            GetDistrict_GLDSYS = CurrentDistRecord
        Catch ex As Exception
            GetDistrict_GLDSYS = Nothing
        End Try

    End Function

    Public Function SplitRecords(ByVal RecordBuffers() As String, ByVal RecordLen As Integer) As String()
        ' split record buffers by record length and put into array of records
        Dim j As Integer, X As Integer
        Dim L As Integer, I0 As Integer, I1 As Integer
        Dim LRecs As Integer
        Dim Out() As String = Nothing

        I0 = LBound(RecordBuffers, 1)
        I1 = UBound(RecordBuffers, 1)
        LRecs = 0
        For j = I0 To I1
            L = 1
            ' The record count is Length / RecordLen rounded by CInt, so each buffer should be an
            ' exact multiple of RecordLen. Mid is 1-based, and L restarts at 1 for each buffer.
            For X = 0 To CInt(Len(RecordBuffers(j)) / RecordLen) - 1
                ' skip blank lines in buffer
                If RecordBuffers(j) Is Nothing OrElse RecordBuffers(j).Trim = "" Then
                Else
                    LRecs = LRecs + 1
                    ReDim Preserve Out(LRecs - 1)
                    Out(LRecs - 1) = Mid(RecordBuffers(j), L, RecordLen)
                    L = L + RecordLen
                End If
            Next
        Next
        ' This is Nothing when no records were taken, including for an empty input array.
        Return Out
    End Function
#End Region
#Region "STATE COMBO"

    ''' <summary>
    ''' Enum.GetNames returns names ordered by their numeric values, not alphabetically.
    ''' </summary>
    Public Function GetStateCodes() As String()
        ' load states individually as code series are not sequential and there are exceptions which follow
        Return System.Enum.GetNames(GetType(STATES))
    End Function

    ''' <summary>
    ''' Populates a given TELTANORComboBox object with state entries
    ''' </summary>
    ''' <param name="theCombo">TELTANORComboBox object tobe populated</param>
    ''' <remarks></remarks>
    Public Sub LoadStatesInCombo(ByVal theCombo As TELTANORComboBox)

        Dim stateCodes() As String = GetStateCodes()

        With theCombo
            .Clear()
            ' An empty first entry is added and selected, so no state is chosen by default.
            .AddItem("", "")

            For Each sc As String In stateCodes
                ' Each code is passed for both arguments of AddItem.
                .AddItem(sc, sc)
            Next

            .SelectedIndex = 0

        End With

    End Sub

#End Region

    ''' <summary>
    ''' Checks relevant arrays whether a given value is within validations.
    ''' </summary>
    ''' <param name="theArray">Array of values to be checked.</param>
    ''' <param name="val">Value in question.</param>
    ''' <returns>True if the value is in the list of values on the array or can be found in a range if several items on the array meet the criteria.</returns>
    ''' <remarks>This is most useful if values need to be validated against a private boolean array that holds various "truth" values for incoming numbers</remarks>
    Friend Function IsIntegerInIntegerArray(ByVal theArray As Integer(), ByVal val As Integer) As Boolean

        If theArray Is Nothing Then Return False
        ' Only exact membership is tested; there is no range matching.
        Return Array.IndexOf(theArray, val) >= 0

    End Function

    ''' <summary>
    ''' Checks relevant arrays whether a given value is within validations.
    ''' </summary>
    ''' <param name="theArray">Array of values to be checked.</param>
    ''' <param name="val">Value in question.</param>
    ''' <returns>True if the value is in the list of values on the array or can be found in a range if several items on the array meet the criteria.</returns>
    ''' <remarks>This is most usefull if values need to be validated against a private boolean array that holds various "truth" values for incoming numbers</remarks>
    Friend Function IsStringInStringArray(ByVal theArray As String(), ByVal val As String) As Boolean

        If theArray Is Nothing Then Return False
        ' Comparison is exact and case-sensitive. A Nothing val matches a Nothing element.
        Return Array.IndexOf(theArray, val) >= 0

    End Function

    ''' <summary>
    ''' Checks relevant arrays whether a given value is within validations.
    ''' </summary>
    ''' <param name="val">Value in question.</param>
    ''' <param name="min">Minimum of the range.</param>
    ''' <param name="max">Maximum of the range.</param>
    ''' <returns>True if the value is in the list of values on the array or can be found in a range if several items on the array meet the criteria.</returns>
    ''' <remarks>This is most usefull if values need to be validated against a private boolean array that holds various "truth" values for incoming numbers</remarks>
    Friend Function IsIntegerInRange(ByVal min As Integer, ByVal max As Integer, ByVal val As Integer) As Boolean
        ' Both ends are inclusive. If min is greater than max, the result is always False.
        Return (val >= min AndAlso val <= max)
    End Function

    ''' <summary>
    ''' Parses a given string and returns the integer value, if possible.
    ''' </summary>
    ''' <param name="theString">Source string.</param>
    ''' <returns>Integer value of the function, or 0 if a conversion isn't possible.</returns>
    ''' <remarks>Anticipated exception that could occur is CInt ValueType </remarks>
    Friend Function ExtractIntegerFromString(ByVal theString As String) As Integer

        Dim retInt As Integer = 0
        Try
            ' A string that is Nothing, out of range or not an integer leaves retInt at 0.
            Integer.TryParse(theString, retInt)
            Return retInt
        Catch ex As Exception
            Return retInt
        End Try

    End Function

    ''' <summary>
    ''' Depending on account class parameters coming from the batch, set up separate 
    ''' delimiters for the account class object
    ''' </summary>
    ''' <param name="actin">account class object</param>
    ''' <param name="Districtin">Account class parameters from GLDSYS database</param>
    ''' <param name="AllowLookup">Populates dropdown</param>
    ''' <param name="PresetQuestionMarks">Fills it all with question marks to let the user know how much the field can hold</param>
    ''' <param name="FontName">Font; default is Courier New to keep dash in same place</param>
    ''' <param name="FontSize">Font Size; default is 8.5 so used account is clear</param>
    Friend Sub SetUpAccountClass(ByRef actin As TELTANORAccountClass _
      , ByVal Districtin As GLDSYS.DISTRICT _
      , Optional ByVal AllowLookup As Boolean = True _
      , Optional ByVal PresetQuestionMarks As Boolean = False _
      , Optional ByVal FontName As String = "Courier New" _
      , Optional ByVal FontSize As Single = 8.5)

        ' Each failing statement is skipped and the next one still runs, so actin can come back
        ' partly set up with no error raised.
        On Error Resume Next
        Dim i As Integer
        actin.FldCount = Districtin.AcNoFields
        actin.CurrGLDSYSDistrict = Districtin
        For i = 0 To Districtin.AcNoFields - 1
            actin.FldLen(i) = Districtin.AcFieldLen(i)
            actin.FldDelimiter(i) = CChar(Districtin.AcFieldDelim(i))
            ' Only an uppercase "N" marks a field numeric.
            actin.FldNumeric(i) = CBool(IIf(Districtin.AcFieldType(i) = "N", True, False))
        Next i
        actin.AcctTitle = Districtin.AcctTitle
        actin.AllowLookUp = AllowLookup
        ' For example, district "3" and UserYear "24" give "AccountEntryList0324".
        actin.DataName = "AccountEntryList" _
            & Format(CInt(Districtin.No), "00") _
            & Format(CInt(UserYear), "00")
        actin.Setup()
        ' May want to change this for page reports which do not contain large font
        actin.AssociateLabel.Font = New System.Drawing.Font(FontName, FontSize)
        ' The question marks fill the whole account class length, for example 17 characters for a
        ' length of 17.
        If PresetQuestionMarks Then actin.ClipText = New String("?"c, CInt(Districtin.AcctclassLen))

    End Sub

    ''' <summary>
    ''' Extracts object part of the account class, provided the district the account class is coming from is also provided.
    ''' </summary>
    ''' <param name="theAccountClassNumber">Account Class Number</param>
    ''' <param name="theDist">GLDSYS district object containing structural information of the specific account class</param>
    ''' <returns>String that represents the object name</returns>
    ''' <remarks></remarks>
    Friend Function GetObjectPartOfAccountClass(ByVal theAccountClassNumber As String, ByVal theDist As GLDSYS.DISTRICT) As String

        If IsNothing(theAccountClassNumber) Then Return Nothing
        If String.IsNullOrEmpty(theAccountClassNumber.Trim) Then Return Nothing

        Dim Result As String = Nothing

        Try
            Dim objectLocation As Integer = theDist.ObjectLoc
            ' ObjectLoc is a 1-based field number, and AcFieldStart holds 1-based character
            ' positions. For example, ObjectLoc 3 with field 3 starting at 8 and 4 long gives
            ' Substring(7, 4).
            Dim start As Integer = theDist.AcFieldStart(objectLocation - 1)
            Dim fieldLen As Integer = theDist.AcFieldLen(objectLocation - 1)

            ' An account number too short for the field throws, and Nothing is returned.
            Result = theAccountClassNumber.Substring(start - 1, fieldLen)

        Catch ex As Exception

        End Try

        Return Result

    End Function

    ''' <summary>
    ''' Security Flag Checks go here
    ''' </summary>
    ''' <param name="theDistNo">String representation of the district number in question</param>
    ''' <returns></returns>
    ''' <remarks>Checks for either case of "all divisions allowed" or just specific divisions</remarks>
    Friend Function IsDistrictAllowed(ByVal theDistNo As String) As Boolean

        Dim theDistrictNumber As Integer = -1
        Dim theLoggedinDistrict As Integer
        Dim theSecurityFlag As String = EntryPoint._SecuritySettings.Item("CHGDIS")
        Dim isIt As Boolean

        Try
            ' A district number or logged-in number that is not an integer refuses access.
            theDistrictNumber = CInt(theDistNo)
            theLoggedinDistrict = CInt(UserDiNo)
        Catch ex As Exception
            Return False
        End Try

        ' With no CHGDIS flag, the only district allowed is the one the user logged in to,
        ' compared as integers, so "05" and "5" match.
        If String.IsNullOrEmpty(theSecurityFlag) Then
            Try
                If theDistrictNumber = theLoggedinDistrict Then
                    Return True
                Else
                    Return False
                End If
            Catch ex As Exception
                Return False
            End Try
        Else
            ' District 0 has no position in the flag and is always refused.
            If theDistrictNumber = 0 Then Return False
            isIt = False
            Try
                ' With a flag present, it is read as one Y/N character per district, where
                ' district n is at position n-1. For example, flag "NYY" allows districts 2 and 3
                ' and blocks 1. The logged-in district gets no special pass here. A district
                ' number past the end of the flag, or a negative one, makes Substring throw, which
                ' gives False.
                isIt = HPYesNoToBoolean(theSecurityFlag.Substring(theDistrictNumber - 1, 1))
            Catch ex As Exception
                Return False
            End Try

            Return isIt
        End If

    End Function

    ''' <summary>
    ''' Selects an item in a dropdown by a given string.
    ''' Checks for matches for the entire string, not just the one at index 0.
    ''' Use .SelectedIndex method instead of .SelectedItem.
    ''' </summary>
    ''' <param name="qdd">Combobox that needs to be modified. Must be passed in as reference since this is a ByVal procedure.</param>
    ''' <param name="s">String that needs to be looked up in a dropdown</param>
    ''' <param name="nocase">Boolean whether case should be considered when matching.</param>
    ''' <param name="leading">Boolean whether the entire string should be checked from the beginning.</param>
    ''' <param name="IndexToSelectIfNotFound">If item not found, then is defaulted to this value.</param>
    ''' <remarks>Occassionally, an item in a dropdown may have a more detailed description where index 0 doesn't exist, but is accessible only based on SelectedValue rather than SelectedIndex.</remarks>
    Friend Sub SelectItemByString( _
     ByRef qdd As TELTANORComboBox _
     , ByVal s As String _
     , Optional ByVal nocase As Boolean = True _
     , Optional ByVal leading As Boolean = True _
        , Optional ByVal IndexToSelectIfNotFound As Integer = -1)

        Dim isFound As Boolean
        Dim j As Integer

        Try
            With qdd
                ' Nothing or "" skips the search and falls through to IndexToSelectIfNotFound.
                If s IsNot Nothing AndAlso s > "" Then
                    For j = 0 To .Items.Count - 1
                        If leading Then
                            ' And binds tighter than Or, so this reads as (nocase And prefix
                            ' matches ignoring case) Or (prefix matches exactly). An exact-case
                            ' match always counts, even when nocase is False.
                            If (nocase AndAlso Strings.Left(.Items(j).ToString, s.Length).ToLower = s.ToLower _
                             OrElse Strings.Left(.Items(j).ToString, s.Length) = s) Then
                                isFound = True
                                Exit For
                            End If
                        Else
                            If (nocase AndAlso .Items(j).ToString.ToLower = s.ToLower) OrElse .Items(j).ToString = s Then
                                isFound = True
                                Exit For
                            End If
                        End If
                    Next
                End If

                If isFound Then
                    .SelectedIndex = j
                Else
                    ' The default of -1 clears the selection. An index the combo cannot take
                    ' throws, is swallowed, and leaves the current selection unchanged.
                    .SelectedIndex = IndexToSelectIfNotFound
                End If

            End With
        Catch ex As Exception
            ' fail safe
        End Try

    End Sub

    ''' <summary>
    ''' Selects an item in a dropdown by the internally stored list item's value field.
    ''' </summary>
    ''' <param name="theCombo">Combobox that needs to be modified. Must be passed in as reference since this is a ByVal procedure.</param>
    ''' <param name="theTag">Item whose corresponding value field matches this will be selected.</param>
    ''' <remarks></remarks>
    Friend Sub SelectItemByTag( _
     ByRef theCombo As TELTANORComboBox _
     , ByVal theTag As String)

        Dim tagValue As String
        Dim itemIndex As Integer

        ' A Nothing or blank tag selects the first item. On an empty combo, that assignment
        ' throws, and the sub carries on to the loop.
        If theTag Is Nothing Then
            Try
                theCombo.SelectedIndex = 0
                Exit Sub
            Catch ex As Exception

            End Try
        ElseIf Trim(theTag).Length = 0 Then
            Try
                theCombo.SelectedIndex = 0
                Exit Sub
            Catch ex As Exception

            End Try
        End If

        tagValue = Nothing
        itemIndex = 0
        Try

            ' Every item must be a TELTANORListItem. Any other item type ends the loop through the
            ' outer Catch and leaves the selection unchanged.
            For Each li As TELTANORListItem In theCombo.Items

                Try
                    tagValue = CStr(li.ListItemTag)
                Catch ex As Exception

                End Try

                Try
                    ' Trailing spaces are ignored on both sides. The comparison is case-sensitive,
                    ' and the first match wins. With no match, the selection is left as it was.
                    If RTrim(tagValue) = RTrim(theTag) Then
                        theCombo.SelectedIndex = itemIndex
                        Exit For
                    End If
                Catch ex As Exception

                End Try

                itemIndex += 1

            Next

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Clears all dates that are TELTANORDateTimePickers on the form.
    ''' </summary>
    ''' <param name="theForm">Form that contains the dates</param>
    Friend Sub ClearDates(ByVal theForm As Form)

        Dim formCtrls As ArrayList = getAllControlsOnForm(theForm)
        For Each ctrl As Control In formCtrls
            If ctrl.GetType Is GetType(TELTANORDateTimePicker) Then
                ' Unlike ClearDatesOnForm, this does not move a picker off today's date before
                ' clearing it.
                DirectCast(ctrl, TELTANORDateTimePicker).ClearDate()
            End If
        Next

    End Sub

    ''' <summary>
    ''' Converts a string to DATA_FORM_MODE enumeration
    ''' </summary>
    ''' <param name="theString">String that needs to be converted</param>
    ''' <returns>DATA_FORM_MODE</returns>
    ''' <remarks></remarks>
    Friend Function StringToDataFormMode(ByVal theString As String) As DATA_FORM_MODE

        If theString Is Nothing Then Return DATA_FORM_MODE.READ_ONLY
        If String.IsNullOrEmpty(theString) Then Return DATA_FORM_MODE.READ_ONLY

        ' Only "R" and "W" are recognised, after trimming and ignoring case.
        If UCase(Trim(theString)) = "R" Then
            Return DATA_FORM_MODE.READ_ONLY
        ElseIf UCase(Trim(theString)) = "W" Then
            Return DATA_FORM_MODE.WRITE_MODE
        End If

    End Function

#Region "Shared beginnings"
    Friend _Locations() As TELTANORSystem.Databases.PERPAY.LOCATION = Nothing
    Friend _LocationDist As String = ""

    Friend _PCBonusCode() As TELTANORSystem.Databases.PERPAY.M_PC_BONUS_CODE = Nothing
    Friend _PCBonusCodeDist As String = ""
    Friend _PCBonusCodeYear As String = ""

    Friend _BonusCode() As TELTANORSystem.Databases.PERPAY.M_BONUS_CODE = Nothing
    Friend _BonusCodeDist As String = ""
    Friend _BonusCodeYear As String = ""

    Friend _WorkCalendar() As TELTANORSystem.Databases.PERPAY.D_CALENDAR = Nothing
    Friend _WorkCalDist As String = ""
    Friend _WorkCalYear As String = ""

    Friend _JobCodes() As TELTANORSystem.Databases.PERPAY.M_JOB_CODE = Nothing
    Friend _JobCodeDist As String = ""

    Friend _JobCategories() As TELTANORSystem.Databases.PERPAY.M_JOB_CAT = Nothing
    Friend _JobCatDist As String = ""

    Friend _SalSchedule() As SalarySchedule = Nothing
    Friend _SalScheduleDist As String = ""
    Friend _SalScheduleYear As String = ""

    Friend _Positions() As TELTANORSystem.Databases.PERPAY.D_PC_POSITION = Nothing
    Friend _PositionDist As String = ""
    Friend _PositionYear As String = ""

    Friend _Experience() As TELTANORSystem.Databases.PERPAY.M_EXP_TYPE = Nothing
    Friend _ExperienceDist As String = ""

    Friend _PERSPresetDate As Date = TELTANORDateTimePicker.ZERO_DATE
    Friend _STRSPresetDate As Date = TELTANORDateTimePicker.ZERO_DATE

    'PartTime%Factor and PartTimeHourly% Factor is obtained from _SalSchedule
    'Part Timer Mandatory is obtained from P-C Position
    'OT%Pay in UnUsual Time Card X is obtained from _PCBonusCode
    'Personal Leave Indicator , Alternative Workweek, %Pay Indicator in Unusual Time Card X are obtained from _BonusCode

#End Region

#Region "CURRENCY FORMATS"

    ''' <summary>
    ''' Unparseable text formats as zero. For example, "abc" gives "0.00", and "1234.5" gives
    ''' "1,234.50".
    ''' </summary>
    Public Function FormatNumericString(ByVal sNumber As String, Optional ByVal sFormat As String = "#,##0.00") As String

        '------------------------------------------------------------------------------------------------------
        'Purpose:   CONVERTS A NUMBER IN A STRING FOR DISPLAY AS A NUMBER
        ' INPUT:    sNumber - NUMBER THAT MAY OR MAY NOT INCLUDE DECIMALS
        '           sFormat - DISPLAY FORMAT, Defaults to #,##0.00
        ' OUTPUT    NUMBER FORMATTED WITH APPROPRIATE COMMAS
        '------------------------------------------------------------------------------------------------------

        FormatNumericString = Format(StringToDouble(sNumber), sFormat)

    End Function

    Public Function FormatNumericString(ByVal dblNumber As Double, Optional ByVal sFormat As String = "#,##0.00") As String

        '------------------------------------------------------------------------------------------------------
        'Purpose:   CONVERTS A NUMBER FOR DISPLAY AS A NUMBER
        ' INPUT:    dblNumber - NUMBER THAT MAY OR MAY NOT INCLUDE DECIMALS
        '           sFormat - DISPLAY FORMAT, Defaults to #,##0.00
        ' OUTPUT    NUMBER FORMATTED WITH APPROPRIATE COMMAS
        '------------------------------------------------------------------------------------------------------

        FormatNumericString = dblNumber.ToString(sFormat)

    End Function

    ''' <summary>
    ''' The default pattern adds decimals to a whole number, so 1234 gives "1,234.00".
    ''' </summary>
    Public Function FormatNumericString(ByVal intNumber As Integer, Optional ByVal sFormat As String = "#,##0.00") As String

        '------------------------------------------------------------------------------------------------------
        'Purpose:   CONVERTS A NUMBER FOR DISPLAY AS A NUMBER
        ' INPUT:    intNumber - WHOLE NUMBER
        '           sFormat - DISPLAY FORMAT, Defaults to #,##0.00
        ' OUTPUT    NUMBER FORMATTED WITH APPROPRIATE COMMAS
        '------------------------------------------------------------------------------------------------------

        FormatNumericString = intNumber.ToString(sFormat)

    End Function

#End Region

#Region "Primary variable types string value to variable type value conversions"

    'No need for converting a string value to currency type value.
    'StringToDouble can be used before converting to currency type.

    Public Function StringToDate(ByVal sDate As String) As Date

        '------------------------------------------------------------------------------------------------------
        'Purpose:   CONVERTS A STRING VALUE TO DATE TYPE VALUE
        ' INPUT:    sDate As String - DATE VALUE
        ' OUTPUT    StringToDate As Date - A DATE VALUE
        '------------------------------------------------------------------------------------------------------

        If IsDate(sDate) Then
            Return CDate(sDate)
        ElseIf sDate IsNot Nothing AndAlso sDate.Length = 6 Then
            ' If its date is in MMDDYY format
            Dim dateString As String = Format(Val(sDate), "0#/0#/0#")
            If IsDate(dateString) Then
                Return CDate(dateString)
            End If
        End If
        ' Returning Nothing from a Date function gives 1/1/0001, which isZeroDate accepts.
        Return Nothing
    End Function

    Public Function StringToDouble(ByVal sNumber As String) As Double

        '------------------------------------------------------------------------------------------------------
        'Purpose:   CONVERTS A STRING VALUE TO DOUBLE TYPE VALUE
        ' INPUT:    sNumber As String - A NUMBER,  INTEGER OR DECIMAL
        ' OUTPUT    StringToDouble as Double - A DOUBLE VALUE
        '------------------------------------------------------------------------------------------------------

        Try
            ' A Nothing string throws on Trim and returns 0, the same as unparseable text.
            sNumber = sNumber.Trim()
            Return CDbl(sNumber)
        Catch ex As Exception
            Return 0
        End Try

    End Function

    Public Function StringToInteger(ByVal sNumber As String) As Integer

        '------------------------------------------------------------------------------------------------------
        'Purpose:   CONVERTS A STRING VALUE TO INTEGER TYPE VALUE
        ' INPUT:    sNumber As String - A WHOLE NUMBER
        ' OUTPUT    StringToInteger as Integer - AN INTEGER VALUE
        '------------------------------------------------------------------------------------------------------

        Try
            ' CInt rounds half to even, so "2.5" gives 2 and "3.5" gives 4. Text that is not
            ' numeric, or a value out of range, gives 0.
            Return CInt(sNumber)
        Catch ex As Exception
            Return 0
        End Try

    End Function


#End Region

#Region "Shared"

#Region "Supplemental"

#Region "FormDesignFunctions"

    'Sets the display status on a form
    Public Sub SetFormDisplayStatus(ByVal theForm As Form, ByVal theMessage As String)
        setStatusMessage(theForm, theMessage)
    End Sub

    'Sets the display status on a Form that implements the IDataForm interface
    Public Sub SetFormDisplayStatus(ByVal theForm As IDataForm, ByVal theMessage As String)
        ' The IDataForm instance must be a Form, or CType throws.
        setStatusMessage(CType(theForm, Form), theMessage)
    End Sub

    Public Function GridSortDates(ByVal itemA As Object, ByVal itemB As Object) As Integer
        Dim dateA As Date = TELTANORDateTimePicker.ZERO_DATE
        Try
            dateA = String2Date(itemA.ToString)
        Catch ex As Exception

        End Try

        Dim dateB As Date = TELTANORDateTimePicker.ZERO_DATE
        Try
            dateB = String2Date(itemB.ToString)
        Catch ex As Exception

        End Try

        ' Values that are Nothing or unparseable sort as ZERO_DATE, so they group together ahead
        ' of any later date.
        Return Date.Compare(dateA, dateB)
    End Function

    Private Function String2Date(ByVal holddate As String) As Date
        Dim theDate As Date = TELTANORDateTimePicker.ZERO_DATE
        If IsDate(holddate) Then theDate = CDate(holddate)
        Return theDate
    End Function

#End Region

#Region "Date Functions"

    Public Function FiscalYearBegDate(ByVal year As String) As Date

        '----------------------------------------------------------------------------------------------------
        '	Purpose:	Returns the first day of a Fiscal Year
        '	Inputs:	    Year - 2 or 4 character String (2005 or 05)
        '	Outputs:	7/1/CentYr - Converts a String year variable to Date type
        '----------------------------------------------------------------------------------------------------

        Try
            Dim CentYr As Integer = CInt(getFullYear(year)) - 1
            ' For example, "2005" gives 7/1/2004. A year that cannot be converted falls out of the
            ' Try, and the function returns Date's default, 1/1/0001.
            Return New Date(CentYr, 7, 1)
        Catch ex As Exception

        End Try

    End Function

    Public Function FiscalYearEndDate(ByVal year As String) As Date

        '----------------------------------------------------------------------------------------------------
        '	Purpose:	Returns the last day of a Fiscal Year
        '	Inputs:	    Year - 2 or 4 character String (2005 or 05)
        '	Outputs:	6/30/CentYr - Converts a String year variable to Date type
        '----------------------------------------------------------------------------------------------------

        Try
            Dim CentYr As Integer = CInt(getFullYear(year))
            ' For example, "2005" gives 6/30/2005. On failure it returns 1/1/0001, as above.
            Return New Date(CentYr, 6, 30)
        Catch ex As Exception

        End Try

    End Function

    ''' <summary>
    ''' An overload that returns the last day of a fiscal year given a date within a fiscal year
    ''' </summary>
    ''' <param name="thedate"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function FiscalYearEndDate(ByVal thedate As Date) As Date

        Try
            ' July through December belongs to the fiscal year ending next June. For example,
            ' 7/15/2023 gives 6/30/2024, and 3/1/2024 also gives 6/30/2024.
            If thedate.Month >= 7 Then
                Return New Date(thedate.Year + 1, 6, 30)
            Else
                Return New Date(thedate.Year, 6, 30)
            End If
        Catch ex As Exception

        End Try

    End Function

    ''' <summary>
    ''' An overload that returns the first day of the fiscal year given a date within a fiscal year
    ''' </summary>
    ''' <param name="thedate"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function FiscalYearStartDate(ByVal thedate As Date) As Date

        Try
            ' For example, 7/15/2023 and 3/1/2024 both start on 7/1/2023.
            If thedate.Month >= 7 Then
                Return New Date(thedate.Year, 7, 1)
            Else
                Return New Date(thedate.Year - 1, 7, 1)
            End If
        Catch ex As Exception

        End Try

    End Function


#End Region

#Region "Fixing strings"

    Friend Function FixDate(ByVal strDate As String) As String


        ' For example, "20240305" gives "03/05/2024". Short input gives empty parts around the
        ' slashes.
        Return Mid(strDate, 5, 2) & "/" _
          & Mid(strDate, 7, 2) & "/" _
          & Mid(strDate, 1, 4)

    End Function

    Public Function ZeroPad(ByVal NumIn As String, ByVal LenIn As Integer) As String

        ZeroPad = NumIn ' default
        NumIn = NumIn
        Dim j As Integer = LenIn - (Len(NumIn))
        ' For example, "42" with length 5 gives "00042". Longer input is returned unchanged, not
        ' cut.
        If j > 0 Then
            ZeroPad = New String("0"c, j) & NumIn
        Else
            ZeroPad = NumIn
        End If

    End Function

#End Region

    Friend Sub SetDroppedWidth(ByVal qdd As TELTANORComboBox, Optional ByVal WidenControl As Boolean = False)

        Try
            ' CreateGraphics, used in GetLongestItem, cannot run on a disposed control.
            If qdd.IsDisposed Then Exit Sub
            Const ADDEDWIDTH As Integer = 20
            Dim i As Integer = GetLongestItem(qdd) + ADDEDWIDTH
            With qdd
                ' The 20-pixel margin is added to the widest item. The dropdown only ever widens,
                ' never narrows, and WidenControl resizes the box itself as well.
                If i > 0 AndAlso i > .Width Then
                    .DropDownWidth = i
                    If WidenControl Then .Width = i
                End If
            End With
        Catch ex As Exception

        End Try

    End Sub

    Friend Sub SetDroppedWidth(ByVal qdd As TELTANORComboBox, ByVal ColumnName As String, Optional ByVal ColumnIndex As Integer = 0, Optional ByVal WidenControl As Boolean = False)

        Try
            Const ADDEDWIDTH As Integer = 20
            ' A DataSource that is not a DataTable throws here, and the sub exits with no change.
            Dim tbl As DataTable = CType(qdd.DataSource, DataTable)
            Dim i As Integer = GetLongestItem(qdd, tbl, ColumnName, ColumnIndex) + ADDEDWIDTH
            With qdd
                If i > 0 AndAlso i > .Width Then
                    .DropDownWidth = i
                    If WidenControl Then .Width = i
                End If
            End With
        Catch ex As Exception

        End Try

    End Sub

    Friend Function GetLongestItem(ByVal qdd As TELTANORComboBox) As Integer

        Dim LongestString As String
        Dim s As SizeF
        Dim w As Single
        Using gr As Graphics = qdd.CreateGraphics
            With qdd
                For i As Integer = 0 To .Items.Count - 1
                    LongestString = .Items(i).ToString
                    ' Widths are measured in pixels in the combo's own font, using each item's
                    ' ToString.
                    s = gr.MeasureString(New String(LongestString.ToCharArray), qdd.Font)
                    If s.Width > w Then w = s.Width
                Next i
            End With
        End Using

        Return CInt(w)

    End Function

    Friend Function GetLongestItem(ByVal cbo As ComboBox) As Integer

        Dim LongestString As String
        Dim s As SizeF
        Dim w As Single
        Using gr As Graphics = cbo.CreateGraphics
            With cbo
                For i As Integer = 0 To .Items.Count - 1
                    LongestString = .Items(i).ToString
                    s = gr.MeasureString(New String(LongestString.ToCharArray), cbo.Font)
                    If s.Width > w Then w = s.Width
                Next i
            End With
        End Using

        Return CInt(w)

    End Function

    Friend Function GetLongestItem(ByVal qdd As TELTANORComboBox, ByVal tbl As DataTable, Optional ByVal ColumnName As String = "", Optional ByVal ColumnIndex As Integer = 0) As Integer

        Dim theItem As String
        Dim w As Single
        Dim s As SizeF

        Try

            ' A column name, when given, takes precedence over ColumnIndex. An unknown name, or no
            ' table, gives 0.
            If ColumnName <> "" Then
                If tbl Is Nothing Then Return 0
                If tbl.Columns.Contains(ColumnName) = False Then Return 0
                ColumnIndex = tbl.Columns(ColumnName).Ordinal
            End If

            Using gr As Graphics = qdd.CreateGraphics
                With tbl
                    For j As Integer = 0 To .Rows.Count - 1
                        ' A DBNull cell is not Nothing, so it is measured as an empty string.
                        If .Rows(j)(ColumnIndex) IsNot Nothing Then
                            theItem = .Rows(j)(ColumnIndex).ToString
                            s = gr.MeasureString(New String(theItem.ToCharArray), qdd.Font)
                            If s.Width > w Then w = s.Width
                        End If
                    Next j
                End With
            End Using

        Catch ex As Exception
            Return 0
        End Try

        Return CInt(w)

    End Function

    ''' <summary>
    ''' Adjusts General, date, currency and number columns so header is right aligned.
    ''' </summary>
    ''' <param name="qg">TELTANORGridNET</param>
    Public Sub SetupGridColumnHeaders(ByRef qg As TELTANORGridNET)

        ' procedure added to address inconsistencies between grid columns and column headers

        Try
            For Each dc As DataGridViewColumn In qg.Columns

                If dc.HeaderText = "" Then Continue For

                ' Any right-aligned column gets a MiddleRight header, and any centred column gets
                ' a MiddleCenter header. Left-aligned columns keep their headers as they are.
                If dc.DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight _
                OrElse dc.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight _
                OrElse dc.DefaultCellStyle.Alignment = DataGridViewContentAlignment.TopRight Then
                    Dim dh As DataGridViewColumnHeaderCell = dc.HeaderCell
                    dh.Style.Alignment = DataGridViewContentAlignment.MiddleRight
                    qg.Columns(dc.Name).HeaderCell = dh
                ElseIf dc.DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomCenter _
                OrElse dc.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter _
                OrElse dc.DefaultCellStyle.Alignment = DataGridViewContentAlignment.TopCenter Then
                    Dim dh As DataGridViewColumnHeaderCell = dc.HeaderCell
                    dh.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                    qg.Columns(dc.Name).HeaderCell = dh
                End If

            Next
        Catch ex As Exception

        End Try

    End Sub

#End Region ' supplemental

    Friend Function GetUserPreset(ByVal masterfileid As String) As String()

        Dim i As Integer
        ' The array has 101 slots, indexes 0 to 100. Unused slots stay Nothing, which
        ' SaveUserPreset treats as the end of the data. More than 101 tags throws inside the Try,
        ' and the partly filled array is returned.
        Dim s(100) As String
        Try
            Dim p As New ProcessPreset
            ' The four keys must match those in SaveUserPreset, or a saved preset will not load
            ' back. Nothing is returned only when GetBulkTags fails.
            If p.GetBulkTags("UTL", masterfileid, "00", "0001") Then
                For Each tg As KeyValuePair(Of String, String) In p.BulkTags
                    ' The tag names are dropped, so the order of BulkTags decides which slot each
                    ' value lands in.
                    s(i) = tg.Value
                    i += 1
                Next
            Else : Return Nothing
            End If
            p = Nothing
        Catch ex As Exception

        End Try
        Return s
    End Function

    Friend Function SaveUserPreset(ByVal masterfileid As String, ByVal savedata() As String) As Boolean

        ' An array that is empty of data, meaning its first element is Nothing, is not saved, and
        ' False is returned.
        If savedata Is Nothing OrElse savedata(0) Is Nothing Then Return False
        Try
            Dim p As New ProcessPreset
            For j As Integer = 0 To savedata.GetUpperBound(0)
                ' Saving stops at the first Nothing, matching the Nothing padding that
                ' GetUserPreset returns.
                If savedata(j) Is Nothing Then Exit For
                ' Tags are named by position. For example, element 7 is stored as "tag007".
                p.AddBulkTagValue("tag" & j.ToString("000"), savedata(j), False)
            Next
            Return p.SaveBulkTags("UTL", masterfileid, "00", "0001")
        Catch ex2 As Exception

        End Try

        Return False

    End Function

    Friend Function GetCellValue_Integer(ByRef qg As TELTANORGridNET, ByVal RowIndex As Integer, Optional ByVal ColIndex As Integer = -1 _
      , Optional ByVal ColName As String = "", Optional ByVal DefaultValue As Integer = 0) As Integer

        GetCellValue_Integer = DefaultValue
        Try
            If qg Is Nothing Then Exit Function
            ' A negative RowIndex passes this test but throws below, and DefaultValue is returned.
            If qg.RowCount <= RowIndex Then Exit Function

            If ColIndex < 0 AndAlso ColName = "" Then Exit Function
            If ColIndex < 0 AndAlso qg.Columns(ColName) Is Nothing Then Exit Function
            ' The name is used only when ColIndex is negative. DataGridView returns Nothing for an
            ' unknown column name, and that case is caught by the check above.
            If ColIndex < 0 Then ColIndex = qg.Columns(ColName).Index

            If qg.ColumnCount <= ColIndex Then Exit Function
            If qg.Rows(RowIndex).Cells(ColIndex).Value Is Nothing Then Exit Function
            If qg.Rows(RowIndex).Cells(ColIndex).Value Is DBNull.Value Then Exit Function

            ' CInt rounds half to even, so "12.5" gives 12. Non-numeric text throws and leaves
            ' DefaultValue.
            GetCellValue_Integer = CInt(qg.Rows(RowIndex).Cells(ColIndex).Value.ToString)
        Catch Ex As Exception
            'no action
        End Try

    End Function

    Friend Function GetCellValue_Double(ByRef qg As TELTANORGridNET, ByVal RowIndex As Integer, Optional ByVal ColIndex As Integer = -1 _
      , Optional ByVal ColName As String = "", Optional ByVal DefaultValue As Double = 0) As Double

        GetCellValue_Double = DefaultValue

        Try
            If qg Is Nothing Then Exit Function
            If qg.RowCount <= RowIndex Then Exit Function

            If ColIndex < 0 AndAlso ColName = "" Then Exit Function
            If ColIndex < 0 AndAlso qg.Columns(ColName) Is Nothing Then Exit Function
            If ColIndex < 0 Then ColIndex = qg.Columns(ColName).Index

            If qg.ColumnCount <= ColIndex Then Exit Function
            If qg.Rows(RowIndex).Cells(ColIndex).Value Is Nothing Then Exit Function
            If qg.Rows(RowIndex).Cells(ColIndex).Value Is DBNull.Value Then Exit Function

            Dim theValue As String = GetCellValue_String(qg, RowIndex, ColIndex)
            ' A cell that is blank or not numeric after trimming returns DefaultValue.
            If Not IsNumeric(theValue) Then Exit Function

            ' The value is converted through Decimal and widened to Double on return.
            GetCellValue_Double = CDec(theValue)

        Catch ex As Exception
            'no action
        End Try

    End Function

    Friend Function GetCellValue_String(ByRef qg As TELTANORGridNET, ByVal RowIndex As Integer, Optional ByVal ColIndex As Integer = -1 _
      , Optional ByVal ColName As String = "", Optional ByVal DefaultValue As String = "") As String

        GetCellValue_String = DefaultValue

        Try
            If qg Is Nothing Then Exit Function
            If qg.RowCount <= RowIndex Then Exit Function

            If ColIndex < 0 AndAlso ColName = "" Then Exit Function
            If ColIndex < 0 AndAlso qg.Columns(ColName) Is Nothing Then Exit Function
            If ColIndex < 0 Then ColIndex = qg.Columns(ColName).Index

            If qg.ColumnCount <= ColIndex Then Exit Function
            If qg.Rows(RowIndex).Cells(ColIndex).Value Is Nothing Then Exit Function
            If qg.Rows(RowIndex).Cells(ColIndex).Value Is DBNull.Value Then Exit Function

            GetCellValue_String = Trim(qg.Rows(RowIndex).Cells(ColIndex).Value.ToString)

        Catch ex As Exception
            'no action
        End Try

    End Function

    Friend Function GetCellValue_Date(ByRef qg As TELTANORGridNET, ByVal RowIndex As Integer, ByRef IsBadDateOut As Boolean _
    , Optional ByVal ColIndex As Integer = -1, Optional ByVal ColName As String = "", Optional ByVal DefaultValue As Date = Nothing) As Date

        GetCellValue_Date = DefaultValue

        Try
            If qg Is Nothing Then Exit Function
            If qg.RowCount <= RowIndex Then Exit Function

            If ColIndex < 0 AndAlso ColName = "" Then Exit Function
            If ColIndex < 0 AndAlso qg.Columns(ColName) Is Nothing Then Exit Function
            If ColIndex < 0 Then ColIndex = qg.Columns(ColName).Index

            If qg.ColumnCount <= ColIndex Then Exit Function
            If qg.Rows(RowIndex).Cells(ColIndex).Value Is Nothing Then Exit Function
            If qg.Rows(RowIndex).Cells(ColIndex).Value Is DBNull.Value Then Exit Function

            Dim d As String = GetCellValue_String(qg, RowIndex, ColIndex)
            If d = "" Then Exit Function
            ' A string IsDate accepts is parsed in the current culture.
            If IsDate(d) Then
                DateTime.TryParse(d, GetCellValue_Date)
                Exit Function
            Else
                ' on occasions, grid holds a date as string in the form mm/dd//yyyy or mm/dd//yy
                Dim datestringarray() As String = Split(d, "/")
                If datestringarray.Length <> 3 Then
                    If IsNumeric(d) Then
                        ' Digits-only cells are read as MMDDYY or MMDDYYYY. For example, "030524"
                        ' gives 3/5/2024, as does "03052024". Other lengths are marked bad.
                        If d.Length = 6 AndAlso IsDate(Mid(d, 1, 2) & "/" & Mid(d, 3, 2) & "/" & Mid(d, 5, 2)) Then
                            DateTime.TryParse(Mid(d, 1, 2) & "/" & Mid(d, 3, 2) & "/" & Mid(d, 5, 2), GetCellValue_Date)
                            Exit Function
                        ElseIf d.Length = 8 AndAlso IsDate(Mid(d, 1, 2) & "/" & Mid(d, 3, 2) & "/" & Mid(d, 5, 4)) Then
                            DateTime.TryParse(Mid(d, 1, 2) & "/" & Mid(d, 3, 2) & "/" & Mid(d, 5, 4), GetCellValue_Date)
                            Exit Function
                        End If
                    End If
                    ' IsBadDateOut is only ever set to True, never cleared, so the caller must set
                    ' it to False before the call.
                    IsBadDateOut = True
                    Exit Function
                End If

                If Not IsNumeric(datestringarray(0)) OrElse Not IsNumeric(datestringarray(1)) OrElse Not IsNumeric(datestringarray(2)) Then
                    IsBadDateOut = True
                    Exit Function
                End If

                Try
                    ' DateSerial rolls out-of-range parts forward instead of failing, so
                    ' "02/30/2024" becomes 3/1/2024. A two-digit year part goes through
                    ' getFullYear first.
                    GetCellValue_Date = DateSerial(CInt(getFullYear(datestringarray(2))), CInt(datestringarray(0)), CInt(datestringarray(1)))
                Catch ex2 As Exception
                End Try
            End If

        Catch ex As Exception
            'no action
        End Try

    End Function



    ''' <summary>
    ''' conversion routine for the date string specified per
    ''' Master File specifications.
    ''' No error validation required
    ''' Date passed in to avoid time zone/or other translations
    ''' thru session time data type
    ''' </summary>
    ''' <param name="d">date to be changed to the string</param>
    ''' <returns>String representation of the entity date</returns>
    ''' <remarks></remarks>
    Public Function TELTANORDateString(ByVal d As Date) As String
        Return Format(d, "MM/dd/yyyy")
    End Function

    ''' <summary>
    ''' Makes sure the right # of decimals, conversion of letters etc
    ''' Called when user leaves the field
    ''' </summary>
    ''' <param name="qtb">Reference to the TELTANORTextBox</param>
    ''' <returns>String - the formatted value</returns>
    ''' <remarks>If the argument is passed as null, then it derives from the PERPAY entry field,
    ''' if the integer argument is passed in, then that value supercedes the original maxlength.
    ''' If empty string value is needed for erroring procedures, ensure qtb.Passed value is empty.</remarks>
    Public Function FormatNumericTextBox(ByRef qtb As TELTANORTextBox, Optional ByVal CustomLength As Integer = 0) As String

        FormatNumericTextBox = ""
        Dim s As String = ""
        Try
            If qtb Is Nothing Then Return ""
            Dim maxlen As Integer = qtb.MaxLength
            ' A positive CustomLength replaces the box's MaxLength.
            If CustomLength > 0 Then maxlen = CustomLength
            If maxlen = 0 Then Return "" ' Advisable not to have a numeric box

            s = Trim(qtb.Text)
            ' Non-numeric text clears the box. Numeric text whose length differs from maxlen is
            ' passed to GetFixedLengthString.
            If IsNumeric(s) AndAlso maxlen > 0 Then
                If Not s.Length = maxlen Then s = GetFixedLengthString(s, maxlen, "0"c, False)
            Else
                s = "" ' work around
            End If
            If qtb.Text <> s Then qtb.Text = s
        Catch ex As Exception
            'no action
        End Try

        Return s

    End Function

#End Region 'shared

#Region "Form Sizing"

    ''' <summary>
    ''' Saved values arrive as text. A value that will not convert never throws out of this sub; it
    ''' falls back as noted below. Only the primary screen's working area is used.
    ''' </summary>
    Public Sub LoadFormDimensions( _
      ByVal theForm As Form, ByVal SettingX As String, ByVal SettingY As String _
      , ByVal SettingW As String, ByVal SettingH As String _
      , ByVal minWidth As Integer, ByVal minHeight As Integer)

        Dim f As Form = theForm ' wee bit shorter to type
        ' All bounds come from the primary screen, so a position saved on another monitor is
        ' pulled back onto the primary one.
        Dim l As Integer = Screen.PrimaryScreen.WorkingArea.Left
        Dim t As Integer = Screen.PrimaryScreen.WorkingArea.Top
        Dim r As Integer = Screen.PrimaryScreen.WorkingArea.Right
        Dim b As Integer = Screen.PrimaryScreen.WorkingArea.Bottom
        Dim w As Integer = Screen.PrimaryScreen.WorkingArea.Width
        Dim h As Integer = Screen.PrimaryScreen.WorkingArea.Height

        Dim x As Integer, y As Integer, pw As Integer, ph As Integer
        Try
            x = CInt(SettingX) : y = CInt(SettingY)
            ' The left and top are clamped to the working area. If either value is unparseable,
            ' the form goes to (0, 0).
            If x < l Then x = l
            If y < t Then y = t
            Dim p As New Point(x, y)
            f.Location = p
        Catch ex As Exception
            f.Location = New Point(0, 0)
        End Try
        Try
            pw = CInt(SettingW) : ph = CInt(SettingH)
            ' The size is capped at the working area. An unparseable size leaves the form's
            ' current size in place.
            If pw > w Then pw = w
            If ph > h Then ph = h
            f.Width = pw : f.Height = ph
        Catch ex As Exception
        End Try
        Try
            ' screen coordinates off the right or bottom
            If f.Left + f.Width > r Then f.Left = r - f.Width
            If f.Top + f.Height > b Then f.Top = b - f.Height
        Catch ex As Exception
        End Try
        f = Nothing
        ' validate the size again in terms of visible screen
        ValidateFormSizing(theForm, minWidth, minHeight, 0, 0, -1, -1, -1, -1)

    End Sub

#End Region

#Region "Master Retrieval And Adding Dictionaries"

    Friend _BargainingUnitDictionary As New Dictionary(Of String, IMasterfileRetriever)
    Friend _BoardDatesDictionary As New Dictionary(Of String, IMasterfileRetriever)
    Friend _CertifLevelDictionary As New Dictionary(Of String, IMasterfileRetriever)
    Friend _CertifTypeDictionary As New Dictionary(Of String, IMasterfileRetriever)
    Friend _CountryStateDictionary As New Dictionary(Of String, IMasterfileRetriever)
    Friend _CredentialDictionary As New Dictionary(Of String, IMasterfileRetriever)
    Friend _DeductionCodeDictionary As New Dictionary(Of String, IMasterfileRetriever)
    ''' <summary>
    ''' Values here must be PERPAY.DISTRICT, because LoadDistrictDropdown and GetDistrict_PERPAY
    ''' cast them to that type.
    ''' </summary>
    Friend _DistrictsDictionary As New Dictionary(Of String, IMasterfileRetriever)
    Friend _EmployeeTypeDictionary As New Dictionary(Of String, IMasterfileRetriever)
    Friend _EthnicityDictionary As New Dictionary(Of String, IMasterfileRetriever)
    Friend _InstitutionDictionary As New Dictionary(Of String, IMasterfileRetriever)
    Friend _ImmunizationDictionary As New Dictionary(Of String, IMasterfileRetriever)
    Friend _MedicalDictionary As New Dictionary(Of String, IMasterfileRetriever)
    Friend _HandicapDictionary As New Dictionary(Of String, IMasterfileRetriever)
    Friend _LanguageDictionary As New Dictionary(Of String, IMasterfileRetriever)
    Friend _LocationDictionary As New Dictionary(Of String, IMasterfileRetriever)
    Friend _PAFCodesDictionary As New Dictionary(Of String, IMasterfileRetriever)
    Friend _PayScheduleDictionary As New Dictionary(Of String, IMasterfileRetriever)
    Friend _ReportCodeDictionary As New Dictionary(Of String, IMasterfileRetriever)
    Friend _SubjectDictionary As New Dictionary(Of String, IMasterfileRetriever)
    Friend _EducationLevelDictionary As New Dictionary(Of String, IMasterfileRetriever)
    Friend _MajorsDictionary As New Dictionary(Of String, IMasterfileRetriever)
    Friend _SkillCodesDictionary As New Dictionary(Of String, IMasterfileRetriever)
    Friend _SkillCodeTypesDictionary As New Dictionary(Of String, IMasterfileRetriever)
    Friend _InserviceCodesDictionary As New Dictionary(Of String, IMasterfileRetriever)


    Friend _AbsenceACDictionary As New Dictionary(Of String, IMasterfileRetriever)
    Friend _AbsenceIndicesDictionary As New Dictionary(Of String, IMasterfileRetriever)
    Friend _BenStatusDictionary As New Dictionary(Of String, IMasterfileRetriever)
    Friend _BonusCodeDictionary As New Dictionary(Of String, IMasterfileRetriever)
    Friend _BonusCodeDictionary2 As New Dictionary(Of String, IMasterfileRetriever)
    Friend _ContractTypeDictionary As New Dictionary(Of String, IMasterfileRetriever)
    Friend _ControlGroupsDictionary As New Dictionary(Of String, IMasterfileRetriever)
    Friend _DeductionRateDictionary As New Dictionary(Of String, IMasterfileRetriever)
    Friend _DependentCodeDictionary As New Dictionary(Of String, IMasterfileRetriever)
    Friend _DistPositionDictionary As New Dictionary(Of String, IMasterfileRetriever)
    Friend _GLDSYSDistrictsDictionary As New Dictionary(Of String, IMasterfileRetriever)
    Friend _JobCategoriesDictionary As New Dictionary(Of String, IMasterfileRetriever)
    Friend _JobCodeDictionary As New Dictionary(Of String, IMasterfileRetriever)
    Friend _LeaveGroupsDictionary As New Dictionary(Of String, IMasterfileRetriever)
    Friend _LevelCodeDictionary As New Dictionary(Of String, IMasterfileRetriever)
    Friend _PackageCodesDictionary As New Dictionary(Of String, IMasterfileRetriever)
    Friend _PackageAssignDictionary As New Dictionary(Of String, IMasterfileRetriever)
    Friend _PayCodesDictionary As New Dictionary(Of String, IMasterfileRetriever)
    Friend _PayLocationsDictionary As New Dictionary(Of String, IMasterfileRetriever)
    Friend _PayTypeDictionary As New Dictionary(Of String, IMasterfileRetriever)
    Friend _PlanCodeDictionary As New Dictionary(Of String, IMasterfileRetriever)
    Friend _PlanLevelCodeDictionary As New Dictionary(Of String, IMasterfileRetriever)
    Friend _PCPositionDictionary As New Dictionary(Of String, IMasterfileRetriever)
    Friend _PendingRetCodeDictionary As New Dictionary(Of String, IMasterfileRetriever)
    Friend _RetirementEditDictionary As New Dictionary(Of String, IMasterfileRetriever)
    Friend _RetirementSystemDictionary As New Dictionary(Of String, IMasterfileRetriever)
    Friend _SeniorityClassDictionary As New Dictionary(Of String, IMasterfileRetriever)
    Friend _StatutoryDedProfileDictionary As New Dictionary(Of String, IMasterfileRetriever)
    Friend _TerminationCodesDictionary As New Dictionary(Of String, IMasterfileRetriever)
    Friend _VoluntaryDedFrequencyDictionary As New Dictionary(Of String, IMasterfileRetriever)
    Friend _WorkCalendarDictionary As New Dictionary(Of String, IMasterfileRetriever)
    Friend _WorkShiftDictionary As New Dictionary(Of String, IMasterfileRetriever)

#End Region

#Region "DataSource Variables for ConfigDropDowns"
    Friend _SkillDataSet As New DataTable("_SkillDataSet")
    Friend _CertifTypeDataSet As New DataTable("_CertTypeDataSet")
    Friend _EducationDataSet As New DataTable("_EducationDataSet")
    Friend _InstitutionDataSet As New DataTable("_InstitutionDataSet")
    Friend _MajorDataSet As New DataTable("_MajorDataSet")
    Friend _InserviceDataSet As New DataTable("_InserviceDataSet")
    Friend _SubjectDataSet As New DataTable("_SubjectDataSet")
    Friend _RefusalCodeDataSet As New DataTable("_RefusalCodeDataSet")
    Friend _JobCodeDataSet As New DataTable("_JobCodeDataSet")
    Friend _LocationDataSet As New DataTable("_LocationDataSet")

    Friend _EducationColumnsAdded As Boolean = False
    Friend _InstitutionColumnsAdded As Boolean = False
    Friend _MajorColumnsAdded As Boolean = False
    Friend _InserviceColumnsAdded As Boolean = False
    Friend _SubjectColumnsAdded As Boolean = False
    Friend _SkillsColumnsAdded As Boolean = False
    Friend _CertifTypeColumnsAdded As Boolean = False
    Friend _RefusalColumnsAdded As Boolean = False
    Friend _JobCodeColumnsAdded As Boolean = False
    Friend _LocationColumnsAdded As Boolean = False

#End Region

#Region "Grid Personalization settings"

    Friend SettingsQuikPeekColumnOrderDictionary As New Dictionary(Of String, String)
    Friend SettingsQuikPeekColumnWidthDictionary As New Dictionary(Of String, String)
    Friend SettingsQuikPeekDimensionsDictionary As New Dictionary(Of String, String)
    Friend SettingsQuikPeekDataFormMappingDictionary As New Dictionary(Of String, String)

#End Region

#Region "Settings - Global Variables"
    Friend ClearSettingsOnExit As Boolean
    Friend SettingsMultiselect As Boolean

    Friend SettingsExpandedNodes As String
    Friend SettingsSelectedNodes As String

    Friend SettingsShowFavourites As Boolean
    Friend SettingsFavouriteNodes As String
    Friend SettingsMacroNodes As String
    Friend SettingsMacroMembers As String
    Friend SettingsMaxEmployeesLimit As String
    Friend SettingsMaxEmployees As String
    Friend SettingsHatchColors As String
    Friend SettingsHatch16Colors As String
    Friend SettingsHatchForeColors As String
    Friend SettingsHatch16ForeColors As String
    Friend SettingsSearchGridAlternatingColor As String
    Friend SettingsGridHighlightBackColor As String
    Friend SettingsGridHighlightForeColor As String
    Friend SettingsMainFormTreeHotKeys As String
    Friend SettingsPYHDATEStartDate As String
    Friend SettingsPYHDATEEndDate As String

    Friend SettingsEmployeeColorMode As String

    Friend SettingsAdvancedSearch1Name As String
    Friend SettingsAdvancedSearch1Value As String
    Friend SettingsAdvancedSearch2Name As String
    Friend SettingsAdvancedSearch2Value As String
    Friend SettingsAdvancedSearch3Name As String
    Friend SettingsAdvancedSearch3Value As String
    Friend SettingsAdvancedSearch4Name As String
    Friend SettingsAdvancedSearch4Value As String
    Friend SettingsAdvancedSearch5Name As String
    Friend SettingsAdvancedSearch5Value As String
    Friend SettingsAdvancedSearch6Name As String
    Friend SettingsAdvancedSearch6Value As String
    Friend SettingsAdvancedSearch7Name As String
    Friend SettingsAdvancedSearch7Value As String
    Friend SettingsAdvancedSearch8Name As String
    Friend SettingsAdvancedSearch8Value As String
    Friend SettingsAdvancedSearch9Name As String
    Friend SettingsAdvancedSearch9Value As String
    Friend SettingsAdvancedSearch10Name As String
    Friend SettingsAdvancedSearch10Value As String

    Friend SettingsMainFormLocationX As String
    Friend SettingsMainFormLocationY As String
    Friend SettingsMainFormWidth As String
    Friend SettingsMainFormHeight As String
    Friend SettingsMainFormTreeWidth As String
    Friend SettingsMainFormGridColNameWidth As String
    Friend SettingsMainFormGridColIDWidth As String
    Friend SettingsMainFormGridColGWidth As String
    Friend SettingsMainFormGridColTYWidth As String
    Friend SettingsMainFormGridColSiteWidth As String
    Friend SettingsMainFormGridColBUWidth As String
    Friend SettingsMainFormGridColRCWidth As String
    Friend SettingsMainFormGridColLGWidth As String
    Friend SettingsMainFormGridColTerminatedWidth As String
    Friend SettingsMainFormGridColWorkPhoneWidth As String

    Friend SettingsPP0070BCFormLocationX As String
    Friend SettingsPP0070BCFormLocationY As String
    Friend SettingsPP0070BCFormWidth As String
    Friend SettingsPP0070BCFormHeight As String
    Friend SettingsPP0070BCSplitter1 As String
    Friend SettingsPP0070BCSplitter2 As String
    Friend SettingsPP0070BCSplitter3 As String
    Friend SettingPP0070BCTreeOrGrid As String
    Friend SettingPP0070BCColumnWidthsBC As String

    Friend SettingsPP0070SPFormLocationX As String
    Friend SettingsPP0070SPFormLocationY As String
    Friend SettingsPP0070SPFormWidth As String
    Friend SettingsPP0070SPFormHeight As String

    Friend SettingsNumberOfRecentlyViewedEmployees As String
    Friend SettingsSaveEmployeeHistoryList As String

    Friend SettingsGUIPAF_DI As UserSecurityManager.USERSEC_GUIPAF_DI

#End Region

    Friend SettingsAutoActionLogModeOn As Boolean


    Friend SettingsActivateWindowOnMouseHover As Boolean

    Friend SettingsAppSettingsManagerSavedBytesCountG As String
    Friend SettingsAppSettingsManagerSavedBytesCountD As String
    Friend SettingsAppSettingsManagerSavedBytesCountU As String

    Friend SettingsAutoHighlightRequiredFields As Boolean

End Module
