''' <summary>
''' Holds one label's colour as an integer value together with a Guid that identifies that colour,
''' exposed through plain read/write properties without validation.
''' </summary>
Public Class cPlannerLabel
#Region " Internal Variables "
    Private fColor As Integer
    Private fColorID As Guid
#End Region

#Region " Properties "
    Public Property Color() As Integer
        Get
            Return fColor
        End Get
        Set(ByVal Value As Integer)
            fColor = Value
        End Set
    End Property
    Public Property ColorID() As Guid
        Get
            Return fColorID
        End Get
        Set(ByVal Value As Guid)
            fColorID = Value
        End Set
    End Property
#End Region

End Class
