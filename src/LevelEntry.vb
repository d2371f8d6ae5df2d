' Holds one logged reading: time, temperature, level, a zero flag and conductivity (EC), all set
' once by the constructor. Temperature and level are stored raw and converted to the user's
' selected units on each read through Units. Salinity is recomputed from EC and temperature on
' every access, and My.Settings.ECUnits decides how the stored EC was referenced.
Option Explicit On

Public Class LevelEntry
#Region "Initialization Stuff"

#Region "Declarations"
    Private mTimeStamp As Date
    Private mTemp As Double
    Private mLev As Double
    Private mZero As Boolean
    Private ECL As Double 'Depreciated
    Private EC As Double
    Private ECABS As Double
    Private Sal As Double

    'Parameters for converting EC to salinity according to Practical Salinity Units scale.
    Private Const Sal_K0 As Double = 0.012
    Private Const Sal_K1 As Double = -0.2174
    Private Const Sal_K2 As Double = 25.3283
    Private Const Sal_K3 As Double = 13.7714
    Private Const Sal_K4 As Double = -6.4788
    Private Const Sal_K5 As Double = 2.5842
    ''' <summary>
    ''' Divisor that turns temperature-compensated EC into a ratio: an EC of 53087 at 25 degrees
    ''' gives ECU = 1, which the polynomial turns into 35.00.
    ''' </summary>
    Private Const Sal_Sea_EC25 As Double = 53087
#End Region

#End Region

#Region "Properties"
    Public ReadOnly Property Time As Date
        Get
            Return mTimeStamp
        End Get
    End Property
    Public ReadOnly Property Temperature As Double
        Get
            Return Units.TempToSelectedUnits(mTemp)
        End Get
    End Property
    Public ReadOnly Property TempC As Double
        Get
            Return mTemp
        End Get
    End Property
    Public ReadOnly Property ECLCorr As Double
        Get
            Return EC
        End Get
    End Property
    Public ReadOnly Property Salinity As Double
        Get
            'Salinity depends on EC, no EC = no salinity.
            If (EC > 0) Then
                'Convert EC to ECU (EC unitless).
                If (My.Settings.ECUnits = 0) Then
                    ' For ECUnits 0 and 1 the stored EC is treated as compensated to 25 or 20
                    ' degrees and is multiplied back to an uncompensated value. With ECUnits 0 the
                    ' later division cancels this, so ECU is just EC / 53087.
                    ECABS = EC * ((mTemp - 25) * 0.0191 + 1)
                End If
                If (My.Settings.ECUnits = 1) Then
                    ECABS = EC * ((mTemp - 20) * 0.0191 + 1)
                End If
                If (My.Settings.ECUnits = 2) Then
                    ECABS = EC
                End If
                Dim ECU As Double = ECABS / ((mTemp - 25) * 0.0191 + 1) / Sal_Sea_EC25

                'Calculate the salinity.
                Sal = Sal_K0 + Sal_K1 * (ECU ^ 0.5) + Sal_K2 * ECU + Sal_K3 * (ECU ^ 1.5) + Sal_K4 * (ECU ^ 2) + Sal_K5 * (ECU ^ 2.5)
                ' Rounded to two decimals by formatting and parsing back.
                Sal = CDbl(Format(Sal, "#0.00"))
            End If
            If (EC <= 0) Then
                Sal = 0
            End If
            Return Sal
        End Get
    End Property
    Public ReadOnly Property Level As Double
        Get
            Return Units.LevelToSelectedUnits(mLev)
        End Get
    End Property
    Public ReadOnly Property LevelM As Double
        Get
            Return mLev
        End Get
    End Property
    Public ReadOnly Property ZeroFlag As Boolean
        Get
            Return mZero
        End Get
    End Property
    Public ReadOnly Property ZeroText As String
        Get
            If (mZero) Then
                Return ("Z")
            Else
                Return (String.Empty)
            End If
        End Get
    End Property
#End Region


#Region "Methods"
    ''' <summary>
    ''' Values are stored as passed, so TempC and LevelM return them unchanged.
    ''' </summary>
    Public Sub New(ByVal timeStamp As Date, ByVal temp As Double, ByVal lev As Double, ByVal zero As Boolean, ByVal EC As Double)
        Me.mTimeStamp = timeStamp
        Me.mTemp = temp
        Me.mLev = lev
        Me.mZero = zero
        Me.EC = EC
    End Sub
#End Region

End Class
