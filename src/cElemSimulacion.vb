''' <summary>
''' Holds one simulation element as seven plain strings (GPS1_NMEA, GPS2_NMEA, VTG1_NMEA, VTG2_NMEA,
''' GST1_NMEA, GST2_NMEA and Time_PC), each exposed through a read-write property with no checks or
''' conversion. The constructor sets the two GPS strings and the PC time to empty strings. The VTG
''' and GST strings start as Nothing until they are assigned, so code reading those four must handle
''' Nothing.
''' </summary>
Public Class cElemSimulacion
    Private m_GPS1 As String
    Private m_GPS2 As String
    Private m_VTG1 As String
    Private m_VTG2 As String
    Private m_GST1 As String
    Private m_GST2 As String
    Private m_Time_PC As String
    Public Property GPS1_NMEA() As String
        Get
            Return Me.m_GPS1
        End Get
        Set(value As String)
            Me.m_GPS1 = value
        End Set
    End Property
    Public Property GPS2_NMEA() As String
        Get
            Return Me.m_GPS2
        End Get
        Set(value As String)
            Me.m_GPS2 = value
        End Set
    End Property
    Public Property VTG1_NMEA() As String
        Get
            Return Me.m_VTG1
        End Get
        Set(value As String)
            Me.m_VTG1 = value
        End Set
    End Property
    Public Property VTG2_NMEA() As String
        Get
            Return Me.m_VTG2
        End Get
        Set(value As String)
            Me.m_VTG2 = value
        End Set
    End Property
    Public Property GST1_NMEA() As String
        Get
            Return Me.m_GST1
        End Get
        Set(value As String)
            Me.m_GST1 = value
        End Set
    End Property
    Public Property GST2_NMEA() As String
        Get
            Return Me.m_GST2
        End Get
        Set(value As String)
            Me.m_GST2 = value
        End Set
    End Property
    Public Property Time_PC() As String
        Get
            Return Me.m_Time_PC
        End Get
        Set(value As String)
            Me.m_Time_PC = value
        End Set
    End Property
    Public Sub New()
        m_GPS1 = ""
        m_GPS2 = ""
        m_Time_PC = ""
    End Sub

End Class
