''' <summary>
''' Describes one license entry by model number, revision, type, description, status and expiry
''' date. It implements IComparable so that sorting a collection of entries orders them by model
''' number and then by revision. The constructor fills only model number, revision and type,
''' defaulting each to an empty string. Description and status stay Nothing until set.
''' </summary>
Public Class LicenseFile
    Implements IComparable

    Dim _modelnumber As String
    Dim _description As String
    Dim _revision As String
    Dim _type As String
    ''' <summary>
    ''' Left at the default Date value unless Expires is assigned.
    ''' </summary>
    Dim _expires As Date
    Dim _status As String

    Public Sub New(Optional ByVal modelnumber As String = "", _
                   Optional ByVal revision As String = "", _
                   Optional ByVal type As String = "")

        _modelnumber = modelnumber
        _revision = revision
        _type = type
    End Sub

    ''' <summary>
    ''' Any argument that is not a LicenseFile raises an exception, and that includes Nothing.
    ''' ModelNumber must not be Nothing, because CompareTo is called on it. For example, model "ABC"
    ''' with revision "1" against model "ABC" with revision "2" ties on the model, so the revision
    ''' comparison returns a negative value and the first entry sorts earlier.
    ''' </summary>
    Public Function CompareTo(ByVal obj As Object) As Integer Implements IComparable.CompareTo
        If Not TypeOf obj Is LicenseFile Then
            Throw New Exception("Object is not LicenseFile")
        End If

        Dim otherLicense As LicenseFile
        otherLicense = CType(obj, LicenseFile)

        Dim ret As Integer
        ' Use Strings method to compare the _modelnumber.
        ret = ModelNumber.CompareTo(otherLicense.ModelNumber)
        ' If _modelnumbers are the same, compare the revision.
        If ret = 0 Then
            ' String.Compare accepts Nothing and ranks it below any string, so an entry with no
            ' revision sorts before its siblings.
            ret = String.Compare(Revision, otherLicense.Revision)
        End If
        Return ret
    End Function

    Property ModelNumber() As String
        Get
            Return _modelnumber
        End Get
        Set(ByVal value As String)
            _modelnumber = value
        End Set
    End Property
    Property Description() As String
        Get
            Return _description
        End Get
        Set(ByVal value As String)
            _description = value
        End Set
    End Property

    ''' <summary>
    ''' Exposes the _type field under a different name.
    ''' </summary>
    Property LicenseType() As String
        Get
            Return _type
        End Get
        Set(ByVal value As String)
            _type = value
        End Set
    End Property

    Property Revision() As String
        Get
            Return _revision
        End Get
        Set(ByVal value As String)
            _revision = value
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

    Property Expires() As Date
        Get
            Return _expires
        End Get
        Set(ByVal value As Date)
            _expires = value
        End Set
    End Property
End Class
