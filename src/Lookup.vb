''' <summary>
''' Holds shared lookup data for map display, animation and database reading: an animation frame
''' interval, a color palette, state codes and names, a damage value table and a helper that
''' replaces database nulls. Everything is Public module-level state, so any part of the program
''' reads and writes the same copies. Two arrays start empty and are filled at run time:
''' setStateNames fills StateNamesList and SetupDomaincolors fills intColors. Each must run before
''' its array is read, or readers get Nothing for names and zero for colors.
''' </summary>
Module Lookup
    '--------------------------------------------------------------------------------------------------------------------
    'LOOKUP VALUES FOR DISPLAY AND animation
    '--------------------------------------------------------------------------------------------------------------------

    'Turn off speed
    Public intAnimRate As Integer = 1000 'milliseconds - frame rate for animation

    'Colors
    Public Enum MapColors As Integer
        ''' <summary>
        ''' Each member's value is its slot in intColors, so a palette lookup is
        ''' intColors(MapColors.X). The values run from 0 to 26 and all fit inside the 0 to 30
        ''' bounds of that array.
        ''' </summary>
        RedIntense = 0
        RedLessIntense = 1
        YellowLess = 2
        GreenLess = 3
        White = 4
        Black = 5
        GreyLight = 6
        GreyDark = 7
        RedLight = 8
        RedDark = 9
        GreenDark = 10
        GreenLight = 11
        YellowLight = 12
        YellowDark = 13
        BlueWater = 14
        BlueLake = 15
        GreyRoad = 16
        GreyPath = 17
        GreyCounty = 18
        BlueDark = 19
        BlueLight = 20
        WarningRed = 21
        WarningOrange = 22
        WarningYellow = 23
        WarningBlue = 24
        WarningGreen = 25
        WarningGrey = 26
    End Enum
    ''' <summary>
    ''' Declared with upper bound 30, which gives 31 slots. Each holds a packed RGB value stored as
    ''' UInt32, and every slot is zero until SetupDomaincolors runs.
    ''' </summary>
    Public intColors(30) As UInt32 'holds color codes for torcolors

    ''' <summary>
    ''' Upper bound 100, indexed directly by USStates code, so a state's name is found without
    ''' searching. Slots that setStateNames does not assign stay Nothing.
    ''' </summary>
    Public StateNamesList(100) As String 'holds state names to put into the list component

    Public Enum EnumPlayDirection As Integer
        Forward = 0
        Reverse = 1
    End Enum

    '--------------------------------------------------------------------------------------------------------------------
    'LOOKUP VALUES FOR DATABASE
    '--------------------------------------------------------------------------------------------------------------------

    'US States enums used for database info on states
    Public Structure USState
        ''' <summary>
        ''' Numeric state code, matching the USStates values.
        ''' </summary>
        Dim intID As Integer
        Dim strStateName As String
        ''' <summary>
        ''' Held as a String rather than a number, so callers must convert it before doing
        ''' arithmetic.
        ''' </summary>
        Dim strStateTornadoTotal As String
    End Structure

    ''' <summary>
    ''' The codes are not consecutive: 3, 7, 14, 43, 52 and 57 to 96 are skipped. Code that loops
    ''' over the range must therefore skip values that have no member.
    ''' </summary>
    Public Enum USStates As Integer
        Alabama = 1
        Alaska = 2
        Arizona = 4
        Arkansas = 5
        California = 6
        Colorado = 8
        Connecticut = 9
        Delaware = 10
        DistrictofColumbia = 11
        Florida = 12
        Georgia = 13
        Hawaii = 15
        Idaho = 16
        Illinois = 17
        Indiana = 18
        Iowa = 19
        Kansas = 20
        Kentucky = 21
        Louisiana = 22
        Maine = 23
        Maryland = 24
        Massachusetts = 25
        Michigan = 26
        Minnesota = 27
        Mississippi = 28
        Missouri = 29
        Montana = 30
        Nebraska = 31
        Nevada = 32
        NewHampshire = 33
        NewJersey = 34
        NewMexico = 35
        NewYork = 36
        NorthCarolina = 37
        NorthDakota = 38
        Ohio = 39
        Oklahoma = 40
        Oregon = 41
        Pennsylvania = 42
        RhodeIsland = 44
        SouthCarolina = 45
        SouthDakota = 46
        Tennessee = 47
        Texas = 48
        Utah = 49
        Vermont = 50
        Virginia = 51
        Washington = 53
        WestVirginia = 54
        Wisconsin = 55
        Wyoming = 56
        VirginIslands97 = 97
        VirginIslands2 = 98
        PuertoRico = 99
    End Enum

    ''' <summary>
    ''' This field is Integer while every other torState field is Short. All codes are 99 or less,
    ''' so CShort cannot overflow in the fields below.
    ''' </summary>
    Public torStateAlabama As Integer = CInt(USStates.Alabama)
    Public torStateAlaska As Short = CShort(USStates.Alaska)
    Public torStateArizona As Short = CShort(USStates.Arizona)
    Public torStateArkansas As Short = CShort(USStates.Arkansas)
    Public torStateCalifornia As Short = CShort(USStates.California)
    Public torStateColorado As Short = CShort(USStates.Colorado)
    Public torStateConnecticut As Short = CShort(USStates.Connecticut)
    Public torStateDelaware As Short = CShort(USStates.Delaware)
    Public torStateDistrictofColumbia As Short = CShort(USStates.DistrictofColumbia)
    Public torStateFlorida As Short = CShort(USStates.Florida)
    Public torStateGeorgia As Short = CShort(USStates.Georgia)
    Public torStateHawaii As Short = CShort(USStates.Hawaii)
    Public torStateIdaho As Short = CShort(USStates.Idaho)
    Public torStateIllinois As Short = CShort(USStates.Illinois)
    Public torStateIndiana As Short = CShort(USStates.Indiana)
    Public torStateIowa As Short = CShort(USStates.Iowa)
    Public torStateKansas As Short = CShort(USStates.Kansas)
    Public torStateKentucky As Short = CShort(USStates.Kentucky)
    Public torStateLouisiana As Short = CShort(USStates.Louisiana)
    Public torStateMaine As Short = CShort(USStates.Maine)
    Public torStateMaryland As Short = CShort(USStates.Maryland)
    Public torStateMassachusetts As Short = CShort(USStates.Massachusetts)
    Public torStateMichigan As Short = CShort(USStates.Michigan)
    Public torStateMinnesota As Short = CShort(USStates.Minnesota)
    Public torStateMississippi As Short = CShort(USStates.Mississippi)
    Public torStateMissouri As Short = CShort(USStates.Missouri)
    Public torStateMontana As Short = CShort(USStates.Montana)
    Public torStateNebraska As Short = CShort(USStates.Nebraska)
    Public torStateNevada As Short = CShort(USStates.Nevada)
    Public torStateNewHampshire As Short = CShort(USStates.NewHampshire)
    Public torStateNewJersey As Short = CShort(USStates.NewJersey)
    Public torStateNewMexico As Short = CShort(USStates.NewMexico)
    Public torStateNewYork As Short = CShort(USStates.NewYork)
    Public torStateNorthCarolina As Short = CShort(USStates.NorthCarolina)
    Public torStateNorthDakota As Short = CShort(USStates.NorthDakota)
    Public torStateOhio As Short = CShort(USStates.Ohio)
    Public torStateOklahoma As Short = CShort(USStates.Oklahoma)
    Public torStateOregon As Short = CShort(USStates.Oregon)
    Public torStatePennsylvania As Short = CShort(USStates.Pennsylvania)
    Public torStateRhodeIsland As Short = CShort(USStates.RhodeIsland)
    Public torStateSouthCarolina As Short = CShort(USStates.SouthCarolina)
    Public torStateSouthDakota As Short = CShort(USStates.SouthDakota)
    Public torStateTennessee As Short = CShort(USStates.Tennessee)
    Public torStateTexas As Short = CShort(USStates.Texas)
    Public torStateUtah As Short = CShort(USStates.Utah)
    Public torStateVermont As Short = CShort(USStates.Vermont)
    Public torStateVirginia As Short = CShort(USStates.Virginia)
    Public torStateWashington As Short = CShort(USStates.Washington)
    Public torStateWestVirginia As Short = CShort(USStates.WestVirginia)
    Public torStateWisconsin As Short = CShort(USStates.Wisconsin)
    Public torStateWyoming As Short = CShort(USStates.Wyoming)
    Public torStateVirginIslands97 As Short = CShort(USStates.VirginIslands97)
    Public torStateVirginIslands2 As Short = CShort(USStates.VirginIslands2)
    Public torStatePuertoRico As Short = CShort(USStates.PuertoRico)

    ''' <summary>
    ''' Ten entries, indexed 0 to 9. Entries 0 and 1 are both zero, and from index 2 each entry is
    ''' ten times the one before: 50, 500, and so on up to 5,000,000,000. The array is Double
    ''' because the last value is larger than Integer can hold.
    ''' </summary>
    Public DamageLowEnd() As Double = {0, 0, 50, 500, 5000, 50000, 500000, 5000000, 50000000, 5000000000}

    ''' <summary>
    ''' Chooses which empty value CheckDBNull substitutes for a database null.
    ''' </summary>
    Public Enum enumObjectType As Integer
        StrType = 0
        IntType = 1
        DblType = 2
    End Enum

    ''' <summary>
    ''' Fills StateNamesList at the same indexes as the USStates codes, so
    ''' StateNamesList(USStates.Texas) gives "Texas". Slot 0 is set to "test". The gaps in the code
    ''' list stay Nothing, so code that binds the array to a list has to allow for empty entries.
    ''' </summary>
    Public Sub setStateNames()
        StateNamesList(0) = "test"
        StateNamesList(1) = "Alabama"
        StateNamesList(2) = "Alaska"
        StateNamesList(4) = "Arizona"
        StateNamesList(5) = "Arkansas"
        StateNamesList(6) = "California"
        StateNamesList(8) = "Colorado"
        StateNamesList(9) = "Connecticut"
        StateNamesList(10) = "Delaware"
        StateNamesList(11) = "District of Columbia"
        StateNamesList(12) = "Florida"
        StateNamesList(13) = "Georgia"
        StateNamesList(15) = "Hawaii"
        StateNamesList(16) = "Idaho"
        StateNamesList(17) = "Illinois"
        StateNamesList(18) = "Indiana"
        StateNamesList(19) = "Iowa"
        StateNamesList(20) = "Kansas"
        StateNamesList(21) = "Kentucky"
        StateNamesList(22) = "Louisiana"
        StateNamesList(23) = "Maine"
        StateNamesList(24) = "Maryland"
        StateNamesList(25) = "Massachusetts"
        StateNamesList(26) = "Michigan"
        StateNamesList(27) = "Minnesota"
        StateNamesList(28) = "Mississippi"
        StateNamesList(29) = "Missouri"
        StateNamesList(30) = "Montana"
        StateNamesList(31) = "Nebraska"
        StateNamesList(32) = "Nevada"
        StateNamesList(33) = "New Hampshire"
        StateNamesList(34) = "New Jersey"
        StateNamesList(35) = "New Mexico"
        StateNamesList(36) = "New York"
        StateNamesList(37) = "North Carolina"
        StateNamesList(38) = "North Dakota"
        StateNamesList(39) = "Ohio"
        StateNamesList(40) = "Oklahoma"
        StateNamesList(41) = "Oregon"
        StateNamesList(42) = "Pennsylvania"
        StateNamesList(44) = "Rhode Island"
        StateNamesList(45) = "South Carolina"
        StateNamesList(46) = "South Dakota"
        StateNamesList(47) = "Tennessee"
        StateNamesList(48) = "Texas"
        StateNamesList(49) = "Utah"
        StateNamesList(50) = "Vermont"
        StateNamesList(51) = "Virginia"
        StateNamesList(53) = "Washington"
        StateNamesList(54) = "West Virginia"
        StateNamesList(55) = "Wisconsin"
        StateNamesList(56) = "Wyoming"
        StateNamesList(97) = "US Virgin Islands(97)"
        StateNamesList(98) = "US Virgin Islands"
        StateNamesList(99) = "Porto Rico"
    End Sub

    ''' <summary>
    ''' Returns obj unchanged unless it is DBNull. In that case it returns "" for StrType (the
    ''' default), 0 for IntType or 0.0 for DblType. Examples: a DBNull passed with no second
    ''' argument gives "", a DBNull with IntType gives 0, and 5 comes back as 5. Nothing is not
    ''' DBNull, so it is returned as Nothing. The result is typed Object, so callers still have to
    ''' convert it.
    ''' </summary>
    Public Function CheckDBNull(ByVal obj As Object, Optional ByVal ObjectType As enumObjectType = enumObjectType.StrType) As Object
        Dim RetObject = obj
        ' VB's And evaluates both sides, so IsDBNull runs on each branch test. Only one branch can
        ' match, because ObjectType takes a single value.
        If ObjectType = enumObjectType.StrType And IsDBNull(obj) Then
            RetObject = ""
        ElseIf ObjectType = enumObjectType.IntType And IsDBNull(obj) Then
            RetObject = 0
        ElseIf ObjectType = enumObjectType.DblType And IsDBNull(obj) Then
            RetObject = 0.0
        End If
        Return RetObject
    End Function

    ''' <summary>
    ''' Gives every MapColors member from 0 to 26 exactly one RGB value. The order of the
    ''' assignments does not matter, because each one goes to its own enum slot. Until this runs,
    ''' every entry reads as 0, which is the same value as RGB(0,0,0).
    ''' </summary>
    Public Sub SetupDomaincolors()
        ' RGB puts red in the low byte: R + G*256 + B*65536. Here that is 192 + 51*256 + 51*65536
        ' = 3355584, which is assigned into the UInt32 slot.
        intColors(MapColors.RedIntense) = RGB(192, 51, 51) 'red
        intColors(MapColors.RedLessIntense) = RGB(239, 129, 55) 'orange 
        intColors(MapColors.YellowLess) = RGB(239, 233, 55) 'greenish yellow
        intColors(MapColors.GreenLess) = RGB(94, 239, 55) ' green 
        intColors(MapColors.Black) = RGB(0, 0, 0) 'black
        intColors(MapColors.BlueLake) = RGB(7, 174, 23) 'dark green
        intColors(MapColors.BlueWater) = RGB(192, 234, 252) 'pale blue 
        intColors(MapColors.GreenDark) = RGB(2, 119, 57) ' pale green
        intColors(MapColors.GreenLight) = RGB(192, 244, 198)  ' pale
        intColors(MapColors.GreyCounty) = RGB(220, 223, 221) ' pale grey
        intColors(MapColors.GreyDark) = RGB(78, 79, 78) 'dark grey
        intColors(MapColors.GreyLight) = RGB(204, 204, 204) 'grey
        intColors(MapColors.GreyPath) = RGB(207, 209, 208)   'light gray
        intColors(MapColors.GreyRoad) = RGB(81, 82, 81) 'very dark grey 
        intColors(MapColors.RedDark) = RGB(153, 3, 52) 'deep red 
        intColors(MapColors.RedLight) = RGB(243, 128, 166)   'red 
        intColors(MapColors.White) = RGB(255, 255, 255)  'white
        intColors(MapColors.YellowDark) = RGB(178, 183, 97) 'darker yellow
        intColors(MapColors.YellowLight) = RGB(244, 248, 187) 'yellow 
        ' BlueDark and BlueLight differ only in their red and green parts: 50, 50, 255 against 0,
        ' 0, 255.
        intColors(MapColors.BlueDark) = RGB(50, 50, 255)
        intColors(MapColors.BlueLight) = RGB(0, 0, 255)
        ' The Warning colors fill slots 21 to 26 and are assigned in the reverse of their enum
        ' order, which has no effect on the result.
        intColors(MapColors.WarningGrey) = RGB(153, 150, 150)
        intColors(MapColors.WarningGreen) = RGB(1, 164, 109)
        intColors(MapColors.WarningBlue) = RGB(50, 128, 192)
        intColors(MapColors.WarningYellow) = RGB(244, 215, 1)
        intColors(MapColors.WarningOrange) = RGB(255, 156, 42)
        intColors(MapColors.WarningRed) = RGB(236, 62, 64)
    End Sub

End Module
