''' <summary>
''' Holds the configuration details read from one networked instrument, keyed by its IP address, as
''' plain properties that other code fills in after construction. Scalar details such as the serial
''' number, host name and current application are strings, and the options, ROMs, modules,
''' applications and licenses are untyped ArrayLists. Nothing is validated or derived here: each
''' property stores and returns its backing field as given.
''' </summary>
Public Class Instrument
    Private _IP As String
    Private _iconfig As String
    Private _tarev As String
    Private _licensestxt As String
    Private _serialnumber As String
    ''' <summary>
    ''' Date is a value type, so until ReadDate is assigned this holds the default Date value rather
    ''' than Nothing.
    ''' </summary>
    Private _readdate As Date
    Private _hostname As String
    Private _currentapp As String

    ''' <summary>
    ''' The constructor does not create these lists, so each stays Nothing until its property is
    ''' assigned, and callers must set a list before adding to it.
    ''' </summary>
    Private _options As ArrayList
    Private _roms As ArrayList
    Private _modules As ArrayList
    Private _applications As ArrayList
    Private _licenses As ArrayList



    ''' <summary>
    ''' Only the address is set here, so every other string field starts as Nothing.
    ''' </summary>
    Sub New(ByVal sIP As String)
        _IP = sIP
    End Sub

    Property IP() As String
        Get
            Return _IP
        End Get
        Set(ByVal value As String)
            _IP = value
        End Set
    End Property

    Property Iconfig() As String
        Get
            Return _iconfig
        End Get
        Set(ByVal value As String)
            _iconfig = value
        End Set
    End Property

    Property Tarev() As String
        Get
            Return _tarev
        End Get
        Set(ByVal value As String)
            _tarev = value
        End Set
    End Property

    Property LicensesTXT() As String
        Get
            Return _licensestxt
        End Get
        Set(ByVal value As String)
            _licensestxt = value
        End Set
    End Property
    
    Property SerialNumber() As String
        Get
            Return _serialnumber
        End Get
        Set(ByVal value As String)
            _serialnumber = value
        End Set
    End Property

    Property ReadDate() As Date
        Get
            Return _readdate
        End Get
        Set(ByVal value As Date)
            _readdate = value
        End Set
    End Property

    Property HostName() As String
        Get
            Return _hostname
        End Get
        Set(ByVal value As String)
            _hostname = value
        End Set
    End Property

    Property CurrentApp() As String
        Get
            Return _currentapp
        End Get
        Set(ByVal value As String)
            _currentapp = value
        End Set
    End Property

    ''' <summary>
    ''' The getter returns the stored list itself, so items a caller adds or removes change this
    ''' instrument's list. The same holds for Roms, Modules, Applications and Licenses.
    ''' </summary>
    Property Options() As ArrayList
        Get
            Return _options
        End Get
        Set(ByVal value As ArrayList)
            _options = value
        End Set
    End Property

    Property Roms() As ArrayList
        Get
            Return _roms
        End Get
        Set(ByVal value As ArrayList)
            _roms = value
        End Set
    End Property

    Property Modules() As ArrayList
        Get
            Return _modules
        End Get
        Set(ByVal value As ArrayList)
            _modules = value
        End Set
    End Property

    Property Applications() As ArrayList
        Get
            Return _applications
        End Get
        Set(ByVal value As ArrayList)
            _applications = value
        End Set
    End Property

    Property Licenses() As ArrayList
        Get
            Return _licenses
        End Get
        Set(ByVal value As ArrayList)
            _licenses = value
        End Set
    End Property

    Sub LoadModules()

    End Sub

    Sub LoadLicenses()

    End Sub

    Sub LoadSoftware()

    End Sub

End Class
