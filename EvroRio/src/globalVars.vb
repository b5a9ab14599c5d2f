Imports System.ComponentModel
Imports System.Drawing

Public Class globalVars

#Region "GENERAL Variables"
    'RADS and DEGS used for converting deg to rads and rad to deges and varible by the name
    Public Const RADS As Single = 57.29578
    ''' <summary>
    ''' RADS is degrees per radian, so radians * RADS gives degrees; DEGS is its inverse, so degrees
    ''' * DEGS gives radians, e.g. 180 * DEGS ≈ 3.14159. Both are Single, so expect only about 7
    ''' significant digits.
    ''' </summary>
    Public Const DEGS As Single = (1 / 57.29578)
    'Project.Errors is for user defined errors
    Public Const USER_EXCEPTION As Integer = 40000
#End Region


#Region "Planets"

    ''' <summary>
    ''' Parallel arrays: the same index in each array refers to the same planet. All arrays are
    ''' Nothing until Initialize is called.
    ''' </summary>
    Public Structure _planetsType
        Dim pname() As String '           name of planet
        Dim Ra() As Double ' right ascension in hours
        Dim Dec() As Double '          declination in decimal degrees
        Dim Mag() As Double '           visual magnitude
        Dim Size() As Double '          equatorial semidiameter in arc-seconds
        Dim Phase() As Double '         phase
        Dim DistAU() As Double '          distance from sun in Astronomical Units
        Dim Elong() As Double '         elongation from sun in degrees
        Dim RiseUT() As Double '        rise time for topocentric arguments
        Dim Set_UT() As Double '        set time for topocentric arguments
        ''' <summary>
        ''' ReDim without Preserve gives ten slots (0 to 9) and discards any values already held.
        ''' </summary>
        Sub Initialize()
            'calculated for a planet
            ReDim pname(9)
            ReDim Ra(9)
            ReDim Dec(9)
            ReDim Mag(9)
            ReDim Size(9)
            ReDim Phase(9)
            ReDim DistAU(9)
            ReDim Elong(9)
            ReDim RiseUT(9)
            ReDim Set_UT(9)
        End Sub
    End Structure
    Public Shared planetData As _planetsType

#End Region

#Region "GENERAL STARS & CONSTELLATION & MARKERS"

    Public Structure _constBoundaryPointsType
        Dim const_code As String
        Dim Ra As Double
        Dim Dec As Double
        Dim span_0hr_yn As String
        Dim seq As Short
    End Structure

    Public Structure _constFigureType
        Dim ConstCode As String
        Dim seq As Short
        Dim Ra As Double
        Dim Dec As Double
    End Structure

    Public Structure _constellationType
        Dim code As String ' constelloation short code
        Dim Name As String ' constellation long name
        Dim MidRA As Double ' "Primary" RA position
        Dim MidDec As Double 'Primary Dec position
        Dim Span0Hr As String
        Dim plot_ra_min As Short 'one-arc
        Dim plot_ra_max As Short 'one-arc
        Dim plot_dec_min As Short ' one-dec min
        Dim plot_dec_max As Short ' one-dec max
    End Structure

    Public Structure _allStarPositions
        Dim PPM As String       'Star's PPM (2000.0)
        Dim Ra As Single        'RA in 2000.0 coordinates
        Dim Dec As Single       'DEC in 2000.0 coordinates
        Dim DecSign As String   'sign for position
        Dim MagVisual As Single 'Visual magnitude (V) mean
        Dim MagVisualMax As Single 'Visual magnitude (V) max
        Dim SpectralType As String '6-character HD spectral type
        Dim Name As String      'Star names (IAU, Bayer, Flamsteed, Variable, Other)
        Dim lx200AlignNbr As Short
        Dim Notes As String
    End Structure


    ''' <summary>
    ''' Each Loaded flag and total is kept apart from its array, so readers should use the total,
    ''' not the array length, as the count of filled entries.
    ''' </summary>
    Public Shared ConstBoundaryPointsLoaded As Boolean = False
    Public Shared ConstBoundaryPoints() As _constBoundaryPointsType
    Public Shared TotalBoundaryPts As Integer
    '
    Public Shared constFigPtsLoaded As Boolean = False
    Public Shared constFigure() As _constFigureType
    Public Shared totalConstFigPts As Integer
    '
    Public Structure _allStars
        Dim pos() As _allStarPositions
        Dim StarsLoaded As Boolean
        Dim TotalStars As Integer
        ''' <summary>
        ''' Byte holds only whole numbers 0 to 255, so a fractional or negative magnitude limit
        ''' cannot be stored here.
        ''' </summary>
        Dim MagLimitLoaded As Byte
    End Structure
    Public Shared stars As _allStars

    ''' <summary>
    ''' Same fields as _allStars but a distinct type, so a routine taking one will not accept the
    ''' other.
    ''' </summary>
    Public Structure _allVariableStars
        Dim pos() As _allStarPositions
        Dim StarsLoaded As Boolean
        Dim TotalStars As Integer
        Dim MagLimitLoaded As Byte
    End Structure
    Public Shared variableStars As _allVariableStars

    'Messier and Caldwell catalogue
    Public Shared messierLoaded As Boolean
    Public Shared caldwellLoaded As Boolean
    Public Shared CaldwellNbrLoaded As Short

    ''' <summary>
    ''' Declared (110) gives 111 slots, 0 to 110, so catalogue numbers 1 to 110 can be used directly
    ''' as indices.
    ''' </summary>
    Public Shared messier(110) As _typeMessierCaldwell
    Public Shared caldwell(110) As _typeMessierCaldwell
    ''' <summary>
    ''' 90 slots, 0 to 89; totalConst says how many are filled.
    ''' </summary>
    Public Shared constellations(89) As _constellationType
    Public Shared totalConst As Short
    Public Shared constLoaded As Boolean

    Public Structure _typeMessierCaldwell
        Dim no As Short
        Dim const_code As String
        Dim Ra As Double
        Dim Dec As Double
        Dim desc As String
        Dim Typ As String
        Dim Mag As Double
    End Structure

#End Region

#Region "NGC and IC"


    ' NGC CODE TYPES
    Public Structure _NGCType
        Dim code As String 'type code
        Dim Description As String 'code description
    End Structure
    Public Shared NGCTypes() As _NGCType
    Public Shared totalNGCType As Short
    Public Shared NGCTypeLoaded As Boolean

    Public Structure _NGCDescription
        Dim code As String 'description code
        Dim meaning As String 'code meaning
    End Structure
    Public Shared NGCDescriptions() As _NGCDescription
    Public Shared totalNGCDescrip As Short
    Public Shared NGCDescripLoaded As Boolean


    Public Structure _allNGCPositions
        'The id of this particular ngc object
        Dim no As String
        'The constellation the ngc object is in
        Dim ConstCode As String
        'Is this NGC or IC
        Dim NGCorIC As String
        'Unique coordinates for this NGC object
        Dim Ra As Single
        Dim Dec As Single
        'Type Code as found at end of object name line
        Dim MagAndType As String 'this was created orginally for when a magnitude was not availibe in the NGC file
        'and the Type Code contained a magnitude and object.  But this does not appear the case
        Dim Magnitude As Single 'planetary Only
        'Size of the Ngc obejct (typeically)
        Dim Diam As Single
        'The description of the NGC Object, global terminology
        Dim desc As String
        'See above
        'Can either be a differnt decription or a full description
        Dim ExpandedDesc As String
        'Given type of NGC object
        Dim Typ As String
        'Given %scaling
        Dim BrightnessScale As Byte
        Dim SizeScale As Byte
    End Structure

    Public Structure _allNGC
        Dim pos() As _allNGCPositions
        Dim NGCLoaded As Boolean
        Dim Total As Integer
    End Structure
    Public Shared NGC As _allNGC


    'Plus "pos" from _allNGC for unique values of Ngc, But will use above _allngcType UDT as need similar information
    'This UDT is only used to store the 101-110 NGC above the messier objects infomration
    'Here for the sake of keeping this file together
    Public Structure _typeBestObject
        Dim Name As String
        Dim ConstCode As String
        Dim lx200_keypad As String
        Dim MagPrimary As String
        Dim MagSecondary As String
        Dim MagTertiary As String
        Dim Separation As String
        Dim Typ As String
        Dim Ra As Single
        Dim Dec As Single
        Dim desc As String
    End Structure
    Public Shared bestObjects() As _typeBestObject
    Public Shared bestObjectsLoaded As Boolean
    Public Shared bestObjectsTotal As Integer

#End Region

#Region "EXTRAS - Not Yet Classified"


    Public Structure _typeLX200Stars
        Dim Ra As Double
        Dim Dec As Double
        Dim Mag As Double
        Dim Name As String
        Dim nbr As Short
        Dim align As Boolean
        Dim const_code As String
    End Structure
    Public Shared LX200Stars() As _typeLX200Stars
    Public Shared totalLX200Stars As Short
    Public Shared LX200StarsLoaded As Boolean


    '---------------------------------------------------
    ' Define the spectral colour transformation
    ' NOTE: Dosen't quite match the negative effect of how the eagle see v. human
    '
    Public Structure gSpectralTypeColour
        Dim SpectralType() As String
        Dim example() As String
        Dim rgbcolour() As String
        Dim colour() As Color
        Sub Initialize()
            ReDim SpectralType(21)
            ReDim example(21)
            ReDim rgbcolour(21)
            ReDim colour(21)
        End Sub
    End Structure
    Public Shared gSpectralColour As gSpectralTypeColour
    ''' <summary>
    ''' Must equal the highest filled index; GetSpectralColour loops up to this value.
    ''' </summary>
    Public Const gSpectralTypeTotal As Short = 21

    ''' <summary>
    ''' Entries run from hottest to coolest within each letter. GetSpectralColour's first-letter
    ''' fallback takes the first match, so this order decides which colour an unlisted subtype gets.
    ''' The rgbcolour text and colour must be kept in step by hand.
    ''' </summary>
    Public Shared Sub LoadSpectralColours()
        '---------------------------------------------------
        ' Load the spectral colour transformation
        '
        ' NOTE: gSpectralColour.capacity must be = to the total no of colours
        '---------------------------------------------------
        gSpectralColour = Nothing
        ' Assigning Nothing above leaves every array as Nothing, so Initialize must come before
        ' any indexed assignment.
        gSpectralColour.Initialize()
        'Spectral Colour Transformation
        gSpectralColour.SpectralType(1) = "O5"
        gSpectralColour.rgbcolour(1) = "157 180 255"
        gSpectralColour.colour(1) = Color.FromArgb(157, 180, 255)
        gSpectralColour.example(1) = ""
        gSpectralColour.SpectralType(2) = "B1"
        gSpectralColour.rgbcolour(2) = "162 185 255"
        gSpectralColour.colour(2) = Color.FromArgb(162, 185, 255)
        gSpectralColour.example(2) = ""
        gSpectralColour.SpectralType(3) = "B3"
        gSpectralColour.rgbcolour(3) = "167 188 255"
        gSpectralColour.colour(3) = Color.FromArgb(167, 188, 255)
        gSpectralColour.example(3) = ""
        gSpectralColour.SpectralType(4) = "B5"
        gSpectralColour.rgbcolour(4) = "170 191 255"
        gSpectralColour.colour(4) = Color.FromArgb(170, 191, 255)
        gSpectralColour.example(4) = ""
        gSpectralColour.SpectralType(5) = "B8"
        gSpectralColour.rgbcolour(5) = "175 195 255"
        gSpectralColour.colour(5) = Color.FromArgb(175, 195, 255)
        gSpectralColour.example(5) = ""
        gSpectralColour.SpectralType(6) = "A1"
        gSpectralColour.rgbcolour(6) = "186 204 255"
        gSpectralColour.colour(6) = Color.FromArgb(186, 204, 255)
        gSpectralColour.example(6) = ""
        gSpectralColour.SpectralType(7) = "A3"
        gSpectralColour.rgbcolour(7) = "192 209 255"
        gSpectralColour.colour(7) = Color.FromArgb(192, 209, 255)
        gSpectralColour.example(7) = ""
        gSpectralColour.SpectralType(8) = "A5"
        gSpectralColour.rgbcolour(8) = "202 216 255"
        gSpectralColour.colour(8) = Color.FromArgb(202, 216, 255)
        gSpectralColour.example(8) = ""
        gSpectralColour.SpectralType(9) = "F0"
        gSpectralColour.rgbcolour(9) = "228 232 255"
        gSpectralColour.colour(9) = Color.FromArgb(228, 232, 255)
        gSpectralColour.example(9) = ""
        gSpectralColour.SpectralType(10) = "F2"
        gSpectralColour.rgbcolour(10) = "237 238 255"
        gSpectralColour.colour(10) = Color.FromArgb(237, 238, 255)
        gSpectralColour.example(10) = ""
        gSpectralColour.SpectralType(11) = "F5"
        gSpectralColour.rgbcolour(11) = "251 248 255"
        gSpectralColour.colour(11) = Color.FromArgb(251, 248, 255)
        gSpectralColour.example(11) = ""
        gSpectralColour.SpectralType(12) = "F8"
        gSpectralColour.rgbcolour(12) = "255 249 249"
        gSpectralColour.colour(12) = Color.FromArgb(255, 249, 249)
        gSpectralColour.example(12) = ""
        gSpectralColour.SpectralType(13) = "G2"
        gSpectralColour.rgbcolour(13) = "255 245 236"
        gSpectralColour.colour(13) = Color.FromArgb(255, 245, 236)
        gSpectralColour.example(13) = ""
        gSpectralColour.SpectralType(14) = "G5"
        gSpectralColour.rgbcolour(14) = "255 244 232"
        gSpectralColour.colour(14) = Color.FromArgb(255, 244, 232)
        gSpectralColour.example(14) = ""
        gSpectralColour.SpectralType(15) = "G8"
        gSpectralColour.rgbcolour(15) = "255 241 223"
        gSpectralColour.colour(15) = Color.FromArgb(255, 241, 223)
        gSpectralColour.example(15) = ""
        gSpectralColour.SpectralType(16) = "K0"
        gSpectralColour.rgbcolour(16) = "255 235 209"
        gSpectralColour.colour(16) = Color.FromArgb(255, 235, 209)
        gSpectralColour.example(16) = ""
        gSpectralColour.SpectralType(17) = "K4"
        gSpectralColour.rgbcolour(17) = "255 215 174"
        gSpectralColour.colour(17) = Color.FromArgb(255, 215, 174)
        gSpectralColour.example(17) = ""
        gSpectralColour.SpectralType(18) = "K7"
        gSpectralColour.rgbcolour(18) = "255 198 144"
        gSpectralColour.colour(18) = Color.FromArgb(255, 198, 144)
        gSpectralColour.example(18) = ""
        gSpectralColour.SpectralType(19) = "M2"
        gSpectralColour.rgbcolour(19) = "255 190 127"
        gSpectralColour.colour(19) = Color.FromArgb(255, 190, 127)
        gSpectralColour.example(19) = ""
        gSpectralColour.SpectralType(20) = "M4"
        gSpectralColour.rgbcolour(20) = "255 187 123"
        gSpectralColour.colour(20) = Color.FromArgb(255, 187, 123)
        gSpectralColour.example(20) = ""
        gSpectralColour.SpectralType(21) = "M6"
        gSpectralColour.rgbcolour(21) = "255 187 123"
        gSpectralColour.colour(21) = Color.FromArgb(255, 187, 123)
        gSpectralColour.example(21) = ""

    End Sub

    ''' <summary>
    ''' LoadSpectralColours must have run first; otherwise the arrays are Nothing and indexing them
    ''' throws. First tries an exact match on the whole string, then the first letter only, then
    ''' falls back to white.
    ''' </summary>
    Public Shared Function GetSpectralColour(pSpectralType As String) As Color
        'used for spectraltypes that have an _hr2_sp_typ_c of B8IV for example
        'Not usually used for HAS spectral types as they've already been reduced
        '
        'returns a white colour if not found
        Dim j As Byte
        ' A new Color is Color.Empty, which the Nothing tests below treat as "not found yet".
        Dim lColour As New Color

        ' In VB, Nothing = "" is True, so a Nothing argument also returns white. This early exit
        ' also prevents Substring(0, 1) on an empty string.
        If pSpectralType = "" Then
            GetSpectralColour = Color.White
        Else
            For j = 1 To gSpectralTypeTotal
                If gSpectralColour.SpectralType(j) = pSpectralType Then
                    lColour = gSpectralColour.colour(j)
                    Exit For
                End If
            Next j

            If lColour = Nothing Then
                'a spectral type was not found using the star spectral type entirely
                'try just the initial OBAFGKM letter
                For j = 1 To gSpectralTypeTotal
                    ' Takes the first, hottest entry of that letter. For example, "B9V" has no
                    ' exact match and gets the B1 colour 162 185 255, and "K2III" gets the K0
                    ' colour 255 235 209. A letter not in the table, including lower case, falls
                    ' through to white.
                    If gSpectralColour.SpectralType(j).Substring(0, 1) = pSpectralType.Substring(0, 1) Then
                        lColour = gSpectralColour.colour(j)
                        Exit For
                    End If
                Next j
            End If

            If lColour = Nothing Then lColour = Color.White


            Return lColour
        End If
     
    End Function

#End Region

#Region "Double Stars"
    'BELOW USED WITH AWB_Double_Star_Observing_Listing_2014.csv in DataBase/Double Stars
    Public Structure _allDoubleStars
        Dim ObjectName As String
        Dim ConstCode As String
        Dim SAONbr As Integer
        Dim Name As String
        Dim Ra As Double
        Dim Dec As Double
        Dim DecSign As String
        Dim Separation As Double '(arcsec)
        Dim MagComponent1 As Double
        Dim MagComponent2 As Double
        Dim Notes As String
    End Structure

    Public Shared doubleStars() As _allDoubleStars
    Public Shared doubleStarsLoaded As Boolean
    Public Shared doubleStarsTotal As Integer

#End Region

#Region "DeepSkyObject"
    Public Structure _deepSkyObjectTypes
        Dim code As String 'type code
        Dim Description As String 'code description
    End Structure
    Public Shared deepSkyObjects() As _deepSkyObjectTypes
    Public Shared deepSkyObjectTypeNbr As Short
    Public Shared deepSkyObjectTypeLoaded As Boolean
#End Region



    ''' <summary>
    ''' Underlying values start at 0 in declared order, so inserting or reordering members changes
    ''' any value held as a number.
    ''' </summary>
    Public Enum enumAgendaType
        Messier
        caldwell
        NGC
        ic
        Planet
        Personal
        Star
        ' Names the callers use: insertAgenda's type codes MSR, CAL, PLT, BO and STR, and the
        ' planet and best-object screens.
        microstar = Messier
        calibrationstar = caldwell
        plt = Planet
        enum_Planet = Planet
        bestObject = Personal
        occurring = Personal
        staticFromOperator = Star
    End Enum


    ''' <summary>
    ''' RA and Dec are carried both as text and as Double; the two forms must describe the same
    ''' position.
    ''' </summary>
    Public Structure gAllChartObjectPositions
        'x, y pixels on starchart of object
        Dim Xpos As Integer 'FROM LX200 CHART
        Dim YPos As Integer 'FROM LX200 CHART
        'object's  common/short name
        Dim description As String 'FROM LX200 CHART
        Dim RA As String ' passed to external class from chart
        Dim Dec As String ' passed to external class from chart
        Dim RADouble As Double ' passed to external class from chart
        Dim DecDouble As Double ' passed to external class from chart
    End Structure


End Class
