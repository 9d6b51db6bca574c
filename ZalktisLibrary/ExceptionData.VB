Public Class ExceptionData
        Private _Datums As Date
        Public Property Datums() As Date
            Get
                Return Me._Datums
            End Get
            Set(ByVal value As Date)
                Me._Datums = value
            End Set
        End Property
        Private _App As String
        Public Property App() As String
            Get
                Return Me._App
            End Get
            Set(ByVal value As String)
                Me._App = value
            End Set
        End Property
        Private _AppVersion As String
        Public Property AppVersion() As String
            Get
                Return Me._AppVersion
            End Get
            Set(ByVal value As String)
                Me._AppVersion = value
            End Set
        End Property
        Private _AppDate As Date
        Public Property AppDate() As Date
            Get
                Return Me._AppDate
            End Get
            Set(ByVal value As Date)
                Me._AppDate = value
            End Set
        End Property
        Private _ExType As Integer
        Public Property ExType() As Integer
            Get
                Return Me._ExType
            End Get
            Set(ByVal value As Integer)
                Me._ExType = value
            End Set
        End Property
        Private _ExSource As String
        Public Property ExSource() As String
            Get
                Return Me._ExSource
            End Get
            Set(ByVal value As String)
                Me._ExSource = value
            End Set
        End Property
        Private _ExMethod As String
        Public Property ExMethod() As String
            Get
                Return Me._ExMethod
            End Get
            Set(ByVal value As String)
                Me._ExMethod = value
            End Set
        End Property
        Private _ExStackTrace As String
        Public Property ExStackTrace() As String
            Get
                Return Me._ExStackTrace
            End Get
            Set(ByVal value As String)
                Me._ExStackTrace = value
            End Set
        End Property
        Private _ExInnerExcep As String
        Public Property ExInnerExcep() As String
            Get
                Return Me._ExInnerExcep
            End Get
            Set(ByVal value As String)
                Me._ExInnerExcep = value
            End Set
        End Property
        Private _ExMessage As String
        Public Property ExMessage() As String
            Get
                Return Me._ExMessage
            End Get
            Set(ByVal value As String)
                Me._ExMessage = value
            End Set
        End Property
        Private _UserMessage As String
        Public Property UserMessage() As String
            Get
                Return Me._UserMessage
            End Get
            Set(ByVal value As String)
                Me._UserMessage = value
            End Set
        End Property
        Private _MachineName As String
        Public Property MachineName() As String
            Get
                Return Me._MachineName
            End Get
            Set(ByVal value As String)
                Me._MachineName = value
            End Set
        End Property
        Private _UserName As String
        Public Property UserName() As String
            Get
                Return Me._UserName
            End Get
            Set(ByVal value As String)
                Me._UserName = value
            End Set
        End Property
        Private _LicInfo1 As Integer
        Public Property LicInfo1() As Integer
            Get
                Return Me._LicInfo1
            End Get
            Set(ByVal value As Integer)
                Me._LicInfo1 = value
            End Set
        End Property
        Private _LicInfo2 As Integer
        Public Property LicInfo2() As Integer
            Get
                Return Me._LicInfo2
            End Get
            Set(ByVal value As Integer)
                Me._LicInfo2 = value
            End Set
        End Property
        Private _licInfo3 As String
        Public Property licInfo3() As String
            Get
                Return Me._licInfo3
            End Get
            Set(ByVal value As String)
                Me._licInfo3 = value
            End Set
        End Property
        Private _OsName As String
        Public Property OsName() As String
            Get
                Return Me._OsName
            End Get
            Set(ByVal value As String)
                Me._OsName = value
            End Set
        End Property
        Private _ReleaseID As String
        Public Property ReleaseID() As String
            Get
                Return Me._ReleaseID
            End Get
            Set(ByVal value As String)
                Me._ReleaseID = value
            End Set
        End Property
        Private _MonSize As String
        Public Property MonSize() As String
            Get
                Return Me._MonSize
            End Get
            Set(ByVal value As String)
                Me._MonSize = value
            End Set
        End Property
        Private _AppPath As String
        Public Property AppPath() As String
            Get
                Return Me._AppPath
            End Get
            Set(ByVal value As String)
                Me._AppPath = value
            End Set
        End Property
        Private _PathDB As String
        Public Property PathDB() As String
            Get
                Return Me._PathDB
            End Get
            Set(ByVal value As String)
                Me._PathDB = value
            End Set
        End Property
        Private _PathDBType As String
        Public Property PathDBType() As String
            Get
                Return Me._PathDBType
            End Get
            Set(ByVal value As String)
                Me._PathDBType = value
            End Set
        End Property
        Private _NumericFormat As String
        Public Property NumericFormat() As String
            Get
                Return Me._NumericFormat
            End Get
            Set(ByVal value As String)
                Me._NumericFormat = value
            End Set
        End Property
        Private _MachineID As String
        Public Property MachineID() As String
            Get
                Return Me._MachineID
            End Get
            Set(ByVal value As String)
                Me._MachineID = value
            End Set
        End Property
        Private _IP As String
        Public Property IP() As String
            Get
                Return Me._IP
            End Get
            Set(ByVal value As String)
                Me._IP = value
            End Set
        End Property
End Class
