''' <summary>
''' Holds one logged sample: time, temperature in °C, pressure in mbar, a zero flag and raw
''' conductivity, all fixed at construction. Properties convert on every read through Units and
''' My.Settings, so the same entry shows new values after the user changes units. It is serializable
''' so that a PressLog can keep it in its Entries list.
''' </summary>
<Serializable()> _
Public Class PressEntry

    Private TimeStamp As DateTime
    Private Temp As Double
    Private Press As Double
    Private Zero As Boolean
    Private ECC As Double
    Private EC As Double
    Private Sal As Double
    Const Sal_K0 As Double = 0.012
    Const Sal_K1 As Double = -0.2174
    Const Sal_K2 As Double = 25.3283
    Const Sal_K3 As Double = 13.7714
    Const Sal_K4 As Double = -6.4788
    Const Sal_K5 As Double = 2.5842
    Const Sal_Sea_EC25 As Double = 53087

    Public ReadOnly Property Time() As DateTime
        Get
            Return TimeStamp
        End Get
    End Property

    Public ReadOnly Property Temperature() As Double
        Get
            Return Units.TempToSelectedUnits(Temp)
        End Get
    End Property

    Public ReadOnly Property TempC() As Double
        Get
            Return Temp
        End Get
    End Property

    ''' <summary>
    ''' ECUnits 0 refers EC to 25 °C and 1 refers it to 20 °C, using a 1.91 %/°C slope and
    ''' truncating with Int; 2 returns EC unchanged. Example: EC 1000 at 35 °C in mode 0 gives 1000
    ''' / 1.191 = 839.6, which becomes 839. Any other mode returns whatever ECC last held.
    ''' </summary>
    Public ReadOnly Property ECCorr() As Double
        Get
            If My.Settings.ECUnits = 0 Then
                ECC = Int(EC / ((Temp - 25) * 0.0191 + 1))
            End If
            If My.Settings.ECUnits = 1 Then
                ECC = Int(EC / ((Temp - 20) * 0.0191 + 1))
            End If
            If My.Settings.ECUnits = 2 Then
                ECC = EC
            End If
            Return ECC

        End Get
    End Property

    ''' <summary>
    ''' EC is referred to 25 °C, divided by Sal_Sea_EC25 and passed through a power series in
    ''' ECN^0.5. Example: EC 53087 at 25 °C gives ECN 1 and a sum of 34.9997, which Format rounds to
    ''' 35.00. Negative EC keeps the previous Sal.
    ''' </summary>
    Public ReadOnly Property Salinity() As Double
        Get
            If EC > 0 Then
                Dim EC_TNor As Double = EC / ((Temp - 25) * 0.0191 + 1)
                Dim ECN As Double = EC_TNor / Sal_Sea_EC25
                Sal = Sal_K0 + Sal_K1 * (ECN ^ 0.5) + Sal_K2 * ECN + Sal_K3 * (ECN ^ 1.5) + Sal_K4 * (ECN ^ 2) + Sal_K5 * (ECN ^ 2.5)
                Sal = Format(Sal, "#0.00")
            End If
            If EC = 0 Then
                Sal = 0
            End If
            Return Sal
        End Get
    End Property

    Public ReadOnly Property Pressure() As Double
        Get
            Return Units.PressToSelectedUnits(Press)
        End Get
    End Property

    Public ReadOnly Property PressMbar() As Double
        Get
            Return Press
        End Get
    End Property

    Public ReadOnly Property ZeroFlag() As Boolean
        Get
            Return Zero
        End Get
    End Property

    Public ReadOnly Property ZeroText() As String
        Get
            If (Not Zero) Then
                Return String.Empty
            End If
            Return "Z"
        End Get
    End Property

    Public Sub New(ByVal timeStamp As DateTime, ByVal temp As Double, ByVal press As Double, ByVal zero As Boolean, ByVal EC As Double)
        Me.TimeStamp = timeStamp
        Me.Temp = temp
        Me.Press = press
        Me.Zero = zero
        Me.EC = EC
    End Sub

    ''' <summary>
    ''' Returns the uncorrected conductivity, unlike ECCorr.
    ''' </summary>
    Public Function ECLCorr() As Double
        Return EC
    End Function
End Class
