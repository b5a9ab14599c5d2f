' Builds a one-line text description and "hh:mm" / "±dd:mm" coordinate strings for one sky object,
' picked by a catalogue type and an index into that catalogue's shared collection. SetDescription
' does all the work: it reads the entry, formats name, magnitude and other details in a
' per-catalogue way, and stores the text together with the decimal RA and Dec. The read-only
' properties only return what the last SetDescription call stored, so that call must come first.
' Each call replaces all five values at once.
Imports EvroRio
Namespace astro
Public Class ObjectDescription

    ''' <summary>
    ''' The five fields are written together at the end of SetDescription or reset together in its
    ''' Catch. Before the first call the strings are Nothing and the doubles are 0.
    ''' </summary>
    Private _description As String
    Private _ra As String
    Private _dec As String
    Private _raDouble As Double
    Private _decDouble As Double

    ''' <summary>
    ''' Each member selects one catalogue branch in SetDescription. Every member has its own Case,
    ''' so Case Else is reached only by an integer value outside this enum.
    ''' </summary>
    Enum objectDescType
        Star
        DoubleStar
        VarStar
        LX200Star
        Planet
        Messier
        Caldwell
        NGC
        BestObject
    End Enum

    Public Sub New()

    End Sub

    ''' <summary>
    ''' pObjSub is an index into the collection chosen by pObject. Results are built in locals and
    ''' copied to the fields only after the Select finishes. A bad index or a missing entry
    ''' therefore goes to the Catch instead of leaving half-updated fields.
    ''' </summary>
    Public Sub SetDescription(ByVal pObject As ObjectDescription.objectDescType, pObjSub As Integer)
        Dim descriptionText As String = ""
        Dim i As Integer

        Dim raText As String = ""
        Dim decText As String = ""
        Dim raDecimal As Double = 0.0
        Dim decDecimal As Double = 0.0
        ' The same index is used for whichever collection the case reads, so it must be valid for
        ' that collection, not for any other.
        i = pObjSub
        Dim dSign As String = ""
        Dim deg As Integer
        Dim min As Integer
        Dim sec As Double

        Try
            Select Case pObject
                Case ObjectDescription.objectDescType.BestObject
                    descriptionText = "Best: " & bestObjects(i).Name
                    descriptionText = descriptionText & ", Desc: " & bestObjects(i).desc
                    raDecimal = bestObjects(i).Ra
                    decDecimal = bestObjects(i).Dec
                    ' decimalToHMS fills deg, min and sec from the decimal value. Only deg and min
                    ' are shown, so the text has no seconds. For an RA of 6.5 that yields deg 6
                    ' and min 30, raText becomes "06:30".
                    decimalToHMS(bestObjects(i).Ra, deg, min, sec)
                    raText = deg.ToString("00") & ":" & min.ToString("00")
                    decimalToHMS(bestObjects(i).Dec, deg, min, sec)
                    ' A negative deg formats with its own minus sign, e.g. -5 gives "-05"; between 0 and
                    ' -1 degree deg is 0, so the minus is added here, as is the plus sign.
                    If decDecimal < 0 Then
                        dSign = If(deg = 0, "-", "")
                    Else
                        dSign = "+"
                    End If
                    decText = dSign & deg.ToString("00") & ":" & min.ToString("00")
                    Exit Select
                Case ObjectDescription.objectDescType.Caldwell
                    ' Caldwell entries are labelled "C" plus their catalogue number, followed by
                    ' the description.
                    descriptionText = "C" & caldwell(i).no.ToString()
                    descriptionText = descriptionText & ",  " & caldwell(i).desc
                    raDecimal = caldwell(i).Ra
                    decDecimal = caldwell(i).Dec
                    decimalToHMS(caldwell(i).Ra, deg, min, sec)
                    raText = deg.ToString("00") & ":" & min.ToString("00")
                    decimalToHMS(caldwell(i).Dec, deg, min, sec)
                    If decDecimal < 0 Then
                        dSign = If(deg = 0, "-", "")
                    Else
                        dSign = "+"
                    End If
                    decText = dSign & deg.ToString("00") & ":" & min.ToString("00")
                    Exit Select
                Case ObjectDescription.objectDescType.DoubleStar
                    raDecimal = doubleStars(i).Ra
                    decDecimal = doubleStars(i).Dec
                    ' Unnamed double stars are described by their two component magnitudes alone,
                    ' each rounded to one decimal.
                    If (doubleStars(i).Name = "") Then
                        descriptionText = "Double Star Mag: " & Math.Round(doubleStars(i).MagComponent1, 1).ToString() & ", " & Math.Round(doubleStars(i).MagComponent2, 1).ToString()
                    Else
                        descriptionText = "Double Star: " & doubleStars(i).Name & ", Mag: " & Math.Round(doubleStars(i).MagComponent1, 1).ToString() & ", " & Math.Round(doubleStars(i).MagComponent2, 1).ToString()
                    End If
                    ' Separation is rounded to one decimal with Math.Round, so 2.46 becomes "2.5".
                    descriptionText = descriptionText & ",  Separation: " & Math.Round(doubleStars(i).Separation, 1).ToString()
                    decimalToHMS(doubleStars(i).Ra, deg, min, sec)
                    raText = deg.ToString("00") & ":" & min.ToString("00")
                    decimalToHMS(doubleStars(i).Dec, deg, min, sec)
                    decText = deg.ToString("00") & ":" & min.ToString("00")
                    ' Here the sign comes from the catalogue's DecSign field, not from deg. A minus
                    ' comes from deg's own formatting, or is added here when deg is 0.
                    If (doubleStars(i).DecSign = "+") Then
                        decText = "+" & decText
                    ElseIf deg = 0 Then
                        decText = "-" & decText
                    End If

                    Exit Select
                Case ObjectDescription.objectDescType.LX200Star
                    raDecimal = LX200Stars(i).Ra
                    decDecimal = LX200Stars(i).Dec
                    ' The align flag only changes the label prefix. Coordinates are handled the
                    ' same way for align and non-align stars.
                    If (LX200Stars(i).align) Then
                        descriptionText = "LX200 Align Star "
                    Else
                        descriptionText = "LX200 Star "
                    End If

                    If (LX200Stars(i).Name = "") Then
                        descriptionText = descriptionText & "Mag: " & Math.Round(LX200Stars(i).Mag, 1).ToString()
                    Else
                        descriptionText = descriptionText & LX200Stars(i).Name & ",  Mag:" & Math.Round(LX200Stars(i).Mag, 1).ToString()
                    End If

                    decimalToHMS(LX200Stars(i).Ra, deg, min, sec)
                    raText = deg.ToString("00") & ":" & min.ToString("00")
                    decimalToHMS(LX200Stars(i).Dec, deg, min, sec)
                    ' The sign follows decDecimal, not the catalogue. A declination of exactly 0
                    ' is not below zero, so it gets "+".
                    If decDecimal < 0 Then
                        dSign = If(deg = 0, "-", "")
                    Else
                        dSign = "+"
                    End If
                    decText = dSign & deg.ToString("00") & ":" & min.ToString("00")

                    Exit Select
                Case ObjectDescription.objectDescType.Messier
                    raDecimal = messier(i).Ra
                    decDecimal = messier(i).Dec
                    ' Messier entries are labelled "M" plus their number, then the description.
                    descriptionText = "M" & messier(i).no.ToString()
                    descriptionText = descriptionText & ",  " & messier(i).desc
                    decimalToHMS(messier(i).Ra, deg, min, sec)
                    raText = deg.ToString("00") & ":" & min.ToString("00")
                    decimalToHMS(messier(i).Dec, deg, min, sec)
                    If decDecimal < 0 Then
                        dSign = If(deg = 0, "-", "")
                    Else
                        dSign = "+"
                    End If
                    decText = dSign & deg.ToString("00") & ":" & min.ToString("00")
                    Exit Select
                Case ObjectDescription.objectDescType.NGC
                    raDecimal = globalVars.NGC.pos(i).Ra
                    decDecimal = globalVars.NGC.pos(i).Dec
                    ' NGC entries start with the bare number, with no prefix letter.
                    descriptionText = globalVars.NGC.pos(i).no.ToString()
                    If globalVars.NGC.pos(i).Typ <> "" Then
                        descriptionText = descriptionText & ", Type: " & globalVars.NGC.pos(i).Typ
                    Else
                        descriptionText = descriptionText & ", Type: ? "
                    End If
                    ' A Diam or Magnitude of 0 is taken to mean unknown and shown as "?". "#0.0"
                    ' keeps one decimal and at least one integer digit, so 12.34 becomes "12.3".
                    If globalVars.NGC.pos(i).Diam <> 0 Then
                        descriptionText = descriptionText & ", Diam: " & globalVars.NGC.pos(i).Diam.ToString("#0.0")
                    Else
                        descriptionText = descriptionText & ", Diam: ?"
                    End If
                    If globalVars.NGC.pos(i).Magnitude <> 0 Then
                        descriptionText = descriptionText & ", Mag: " & globalVars.NGC.pos(i).Magnitude.ToString("#0.0")
                    Else
                        descriptionText = descriptionText & ", Mag: ?"
                    End If
                    descriptionText = descriptionText & ",  Desc: " & globalVars.NGC.pos(i).desc
                    decimalToHMS(globalVars.NGC.pos(i).Ra, deg, min, sec)
                    raText = deg.ToString("00") & ":" & min.ToString("00")
                    decimalToHMS(globalVars.NGC.pos(i).Dec, deg, min, sec)
                    If decDecimal < 0 Then
                        dSign = If(deg = 0, "-", "")
                    Else
                        dSign = "+"
                    End If
                    decText = dSign & deg.ToString("00") & ":" & min.ToString("00")
                    Exit Select
                Case ObjectDescription.objectDescType.Planet
                    ' Planet data is held as parallel arrays indexed by i, not as an array of
                    ' records like the other catalogues.
                    raDecimal = planetData.Ra(i)
                    decDecimal = planetData.Dec(i)
                    descriptionText = planetData.pname(i)
                    ' "##.0" drops a leading zero, so a magnitude of 0.5 becomes ".5". "##0" in
                    ' Phase rounds to a whole number, so 87.6 becomes "88".
                    descriptionText = descriptionText & ", Mag: " & planetData.Mag(i).ToString("##.0")
                    descriptionText = descriptionText & ", Size: " & planetData.Size(i).ToString("##.0")
                    descriptionText = descriptionText & ", Phase: " & planetData.Phase(i).ToString("##0")
                    decimalToHMS(planetData.Ra(i), deg, min, sec)
                    raText = deg.ToString("00") & ":" & min.ToString("00")
                    decimalToHMS(planetData.Dec(i), deg, min, sec)
                    If decDecimal < 0 Then
                        dSign = If(deg = 0, "-", "")
                    Else
                        dSign = "+"
                    End If
                    decText = dSign & deg.ToString("00") & ":" & min.ToString("00")
                    Exit Select
                Case ObjectDescription.objectDescType.Star
                    raDecimal = stars.pos(i).Ra
                    decDecimal = stars.pos(i).Dec
                    ' Unnamed stars are described by magnitude alone. The spectral type is
                    ' appended only when it is non-empty.
                    If (stars.pos(i).Name = "") Then
                        descriptionText = "Star Mag: " & Math.Round(stars.pos(i).MagVisual, 1).ToString()
                    Else
                        descriptionText = "Star: " & stars.pos(i).Name & ", Mag: " & Math.Round(stars.pos(i).MagVisual, 1).ToString()
                    End If
                    If (stars.pos(i).SpectralType <> "") Then
                        descriptionText = descriptionText & ",  Spectral Type: " & stars.pos(i).SpectralType
                    End If
                    decimalToHMS(stars.pos(i).Ra, deg, min, sec)
                    raText = deg.ToString("00") & ":" & min.ToString("00")
                    decimalToHMS(stars.pos(i).Dec, deg, min, sec)
                    decText = deg.ToString("00") & ":" & min.ToString("00")
                    ' As with double stars, the sign comes from DecSign.
                    If (stars.pos(i).DecSign = "+") Then
                        decText = "+" & decText
                    ElseIf deg = 0 Then
                        decText = "-" & decText
                    End If

                    Exit Select
                Case ObjectDescription.objectDescType.VarStar
                    raDecimal = variableStars.pos(i).Ra
                    decDecimal = variableStars.pos(i).Dec
                    If (variableStars.pos(i).Name = "") Then
                        ' The magnitude is shown as a range from MagVisual to MagVisualMax, each
                        ' rounded to one decimal.
                        descriptionText = "Variable Star Mag: " & Math.Round(variableStars.pos(i).MagVisual, 1).ToString() & " to " & Math.Round(variableStars.pos(i).MagVisualMax, 1).ToString()
                    Else
                        descriptionText = "Variable Star: " & variableStars.pos(i).Name & ", Mag: " & Math.Round(variableStars.pos(i).MagVisual, 1).ToString() & " to " & Math.Round(variableStars.pos(i).MagVisualMax, 1).ToString()
                    End If
                    If variableStars.pos(i).SpectralType <> "" Then
                        descriptionText = descriptionText & ",  Spectral Type: " & variableStars.pos(i).SpectralType
                    End If
                    decimalToHMS(variableStars.pos(i).Ra, deg, min, sec)
                    raText = deg.ToString("00") & ":" & min.ToString("00")
                    decimalToHMS(variableStars.pos(i).Dec, deg, min, sec)
                    decText = deg.ToString("00") & ":" & min.ToString("00")
                    ' The sign comes from DecSign, the same way as for stars and double stars.
                    If variableStars.pos(i).DecSign = "+" Then
                        decText = "+" & decText
                    ElseIf deg = 0 Then
                        decText = "-" & decText
                    End If
                    Exit Select
                ' Only out-of-range enum values land here. raDouble and decDouble stay 0 while the
                ' text fields show "No description available" and "?".
                Case Else
                    descriptionText = "No description available"
                    raText = "?"
                    decText = "?"
                    Exit Select
            End Select
            _description = descriptionText
            _ra = raText
            _dec = decText
            _decDouble = decDecimal
            _raDouble = raDecimal
        Catch ex As Exception
            _description = ""
            _ra = ""
            _dec = ""
            _decDouble = 0.0
            _raDouble = 0.0
            Call UtlErr(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try


    End Sub

    ''' <summary>
    ''' The read-only accessors below expose the values from the most recent SetDescription call.
    ''' </summary>
    Public ReadOnly Property description As String
        Get
            Return _description
        End Get
    End Property

    Public ReadOnly Property raDouble As Double
        Get
            Return _raDouble
        End Get
    End Property

    Public ReadOnly Property ra As String
        Get
            Return _ra
        End Get
    End Property

    Public ReadOnly Property dec As String
        Get
            Return _dec
        End Get
    End Property

    Public ReadOnly Property decDouble As Double
        Get
            Return _decDouble
        End Get
    End Property

End Class
End Namespace
