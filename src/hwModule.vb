''' <summary>
''' Records one hardware module's board serial, part number, EEPROM value, name and status. Every
''' constructor argument defaults to an empty string. The constructor writes the name field
''' directly, so it skips the normalisation done by the Name setter.
''' </summary>
Public Class hwModule
    Dim _boardserial As String
    Dim _partnumber As String
    Dim _eeprom As String
    Dim _hwobj As String
    Dim _status As String

    Public Sub New(Optional ByVal serialnumber As String = "", _
                   Optional ByVal partnumber As String = "", _
                   Optional ByVal eeprom As String = "", _
                   Optional ByVal hwobj As String = "", _
                   Optional ByVal status As String = "")

        _boardserial = serialnumber
        _partnumber = partnumber
        _eeprom = eeprom
        _hwobj = hwobj
        _status = status

    End Sub

    Property BoardSerial() As String
        Get
            Return _boardserial
        End Get
        Set(ByVal value As String)
            _boardserial = value
        End Set
    End Property

    Property PartNumber() As String
        Get
            Return _partnumber
        End Get
        Set(ByVal value As String)
            _partnumber = value
        End Set
    End Property

    ''' <summary>
    ''' INST EEPROM value
    ''' </summary>
    Property Eeprom() As String
        Get
            Return _eeprom
        End Get
        Set(ByVal value As String)
            _eeprom = value
        End Set
    End Property

    Property Name() As String
        Get
            Return _hwobj
        End Get
        Set(ByVal value As String)
            ' Because of the `> 0` test, the label is replaced only when the phrase appears after
            ' the first character. For example, "SLOT BASEBAND GENERATOR 1" becomes "BASEBAND
            ' GENERATOR 1", while a value that already starts with the phrase is kept as it is.
            If value.IndexOf("BASEBAND GENERATOR 1") > 0 Then
                value = "BASEBAND GENERATOR 1"
            End If
            ' This check runs on the possibly replaced value. After the first replacement the
            ' value starts with the "1" phrase, so it cannot match here.
            If value.IndexOf("BASEBAND GENERATOR 2") > 0 Then
                value = "BASEBAND GENERATOR 2"
            End If

            _hwobj = value

        End Set
    End Property

    Property Status() As String
        Get
            Return _status
        End Get
        Set(ByVal value As String)
            _status = value
        End Set
    End Property

End Class
