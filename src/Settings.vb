Option Explicit On

''' <summary>
''' The remembered settings written beside the program: one table, Main, with one row.
''' </summary>
Public Class Settings
    Inherits DataSet

    ''' <summary>
    ''' Created once with the DataSet and handed out unchanged by Main, so every read and write
    ''' reaches the same table that the constructor registers in Tables.
    ''' </summary>
    Private ReadOnly tableMain As New MainDataTable

    Public Sub New()
        ' DataSet.WriteXml writes the DataSet name as the root element, so changing it changes the
        ' outermost tag of any file written from this set.
        MyBase.New("Settings")
        Me.Tables.Add(tableMain)
    End Sub

    Public ReadOnly Property Main() As MainDataTable
        Get
            Return tableMain
        End Get
    End Property

    ''' <summary>
    ''' A typed table: each column name added here must match, character for character, the string
    ''' its MainRow property indexes, or that property throws ArgumentException at run time rather
    ''' than failing to compile.
    ''' </summary>
    Public Class MainDataTable
        Inherits DataTable

        Public Sub New()
            ' The table name is the key in Tables and the element name each row gets in written
            ' XML.
            MyBase.New("Main")
            ' No column sets AllowDBNull or a default, so every column accepts DBNull and a new
            ' row starts with all twelve values DBNull.
            Me.Columns.Add("Username", GetType(String))
            Me.Columns.Add("Password", GetType(String))
            Me.Columns.Add("RememberME", GetType(Boolean))
            Me.Columns.Add("LogOFFTime", GetType(Integer))
            Me.Columns.Add("ProxyDomain", GetType(String))
            Me.Columns.Add("ProxyIP1", GetType(String))
            Me.Columns.Add("ProxyIP2", GetType(String))
            Me.Columns.Add("ProxyIP3", GetType(String))
            Me.Columns.Add("ProxyIP4", GetType(String))
            Me.Columns.Add("ProxyPassword", GetType(String))
            ' The port is kept as text, so whatever was typed is stored as it is; only RememberME
            ' and LogOFFTime have a type other than String.
            Me.Columns.Add("ProxyPort", GetType(String))
            Me.Columns.Add("ProxyUserName", GetType(String))
        End Sub

        ''' <summary>
        ''' NewRow goes through NewRowFromBuilder, which builds a MainRow, so the cast cannot fail;
        ''' the row stays detached, outside Rows, until AddMainRow.
        ''' </summary>
        Public Function NewMainRow() As MainRow
            Return CType(Me.NewRow, MainRow)
        End Function

        ''' <summary>
        ''' Adds without any check on how many rows exist; adding a row that already belongs to this
        ''' table throws.
        ''' </summary>
        Public Sub AddMainRow(ByVal row As MainRow)
            Me.Rows.Add(row)
        End Sub

        ''' <summary>
        ''' DataTable uses this type when it builds row arrays, so the arrays it creates hold
        ''' MainRow.
        ''' </summary>
        Protected Overrides Function GetRowType() As Type
            Return GetType(MainRow)
        End Function

        ''' <summary>
        ''' Every row the table makes, whether from NewRow, from Rows.Add with values or from
        ''' loading, comes from here as a MainRow; without this override the cast in NewMainRow
        ''' would throw InvalidCastException.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New MainRow(builder)
        End Function
    End Class

    Public Class MainRow
        Inherits DataRow

        ''' <summary>
        ''' Friend, so outside this assembly rows come only from the table through a DataRowBuilder.
        ''' </summary>
        Friend Sub New(ByVal builder As DataRowBuilder)
            MyBase.New(builder)
        End Sub

        Public Property Username() As String
            Get
                ' CType on a DBNull value throws InvalidCastException, so on a new row this getter
                ' fails until a value is set; call IsUsernameNull first. Every getter below
                ' behaves the same way.
                Return CType(Me("Username"), String)
            End Get
            Set(ByVal value As String)
                Me("Username") = value
            End Set
        End Property

        ''' <summary>
        ''' True both for a row never given a username and after SetUsernameNull.
        ''' </summary>
        Public Function IsUsernameNull() As Boolean
            Return Me.IsNull("Username")
        End Function

        Public Sub SetUsernameNull()
            ' Convert.DBNull is DBNull.Value, the marker IsNull tests for, so after this call
            ' IsUsernameNull is True and the getter throws again.
            Me("Username") = Convert.DBNull
        End Sub

        Public Property Password() As String
            Get
                Return CType(Me("Password"), String)
            End Get
            Set(ByVal value As String)
                Me("Password") = value
            End Set
        End Property

        Public Function IsPasswordNull() As Boolean
            Return Me.IsNull("Password")
        End Function

        Public Sub SetPasswordNull()
            Me("Password") = Convert.DBNull
        End Sub

        Public Property RememberME() As Boolean
            Get
                ' A Boolean column read back as DBNull can't become False: a row with no saved
                ' choice throws here unless IsRememberMENull is checked first.
                Return CType(Me("RememberME"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("RememberME") = value
            End Set
        End Property

        Public Function IsRememberMENull() As Boolean
            Return Me.IsNull("RememberME")
        End Function

        Public Sub SetRememberMENull()
            Me("RememberME") = Convert.DBNull
        End Sub

        Public Property LogOFFTime() As Integer
            Get
                ' Likewise, an unset time throws rather than giving 0.
                Return CType(Me("LogOFFTime"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("LogOFFTime") = value
            End Set
        End Property

        Public Function IsLogOFFTimeNull() As Boolean
            Return Me.IsNull("LogOFFTime")
        End Function

        Public Sub SetLogOFFTimeNull()
            Me("LogOFFTime") = Convert.DBNull
        End Sub

        Public Property ProxyDomain() As String
            Get
                Return CType(Me("ProxyDomain"), String)
            End Get
            Set(ByVal value As String)
                Me("ProxyDomain") = value
            End Set
        End Property

        Public Function IsProxyDomainNull() As Boolean
            Return Me.IsNull("ProxyDomain")
        End Function

        Public Sub SetProxyDomainNull()
            Me("ProxyDomain") = Convert.DBNull
        End Sub

        Public Property ProxyIP1() As String
            Get
                Return CType(Me("ProxyIP1"), String)
            End Get
            Set(ByVal value As String)
                Me("ProxyIP1") = value
            End Set
        End Property

        Public Function IsProxyIP1Null() As Boolean
            Return Me.IsNull("ProxyIP1")
        End Function

        Public Sub SetProxyIP1Null()
            Me("ProxyIP1") = Convert.DBNull
        End Sub

        Public Property ProxyIP2() As String
            Get
                Return CType(Me("ProxyIP2"), String)
            End Get
            Set(ByVal value As String)
                Me("ProxyIP2") = value
            End Set
        End Property

        Public Function IsProxyIP2Null() As Boolean
            Return Me.IsNull("ProxyIP2")
        End Function

        Public Sub SetProxyIP2Null()
            Me("ProxyIP2") = Convert.DBNull
        End Sub

        Public Property ProxyIP3() As String
            Get
                Return CType(Me("ProxyIP3"), String)
            End Get
            Set(ByVal value As String)
                Me("ProxyIP3") = value
            End Set
        End Property

        Public Function IsProxyIP3Null() As Boolean
            Return Me.IsNull("ProxyIP3")
        End Function

        Public Sub SetProxyIP3Null()
            Me("ProxyIP3") = Convert.DBNull
        End Sub

        Public Property ProxyIP4() As String
            Get
                Return CType(Me("ProxyIP4"), String)
            End Get
            Set(ByVal value As String)
                Me("ProxyIP4") = value
            End Set
        End Property

        Public Function IsProxyIP4Null() As Boolean
            Return Me.IsNull("ProxyIP4")
        End Function

        Public Sub SetProxyIP4Null()
            Me("ProxyIP4") = Convert.DBNull
        End Sub

        Public Property ProxyPassword() As String
            Get
                ' The row stores whatever text it receives, without transforming it.
                Return CType(Me("ProxyPassword"), String)
            End Get
            Set(ByVal value As String)
                Me("ProxyPassword") = value
            End Set
        End Property

        Public Function IsProxyPasswordNull() As Boolean
            Return Me.IsNull("ProxyPassword")
        End Function

        Public Sub SetProxyPasswordNull()
            Me("ProxyPassword") = Convert.DBNull
        End Sub

        Public Property ProxyPort() As String
            Get
                Return CType(Me("ProxyPort"), String)
            End Get
            Set(ByVal value As String)
                Me("ProxyPort") = value
            End Set
        End Property

        Public Function IsProxyPortNull() As Boolean
            Return Me.IsNull("ProxyPort")
        End Function

        Public Sub SetProxyPortNull()
            Me("ProxyPort") = Convert.DBNull
        End Sub

        Public Property ProxyUserName() As String
            Get
                Return CType(Me("ProxyUserName"), String)
            End Get
            Set(ByVal value As String)
                Me("ProxyUserName") = value
            End Set
        End Property

        Public Function IsProxyUserNameNull() As Boolean
            Return Me.IsNull("ProxyUserName")
        End Function

        Public Sub SetProxyUserNameNull()
            Me("ProxyUserName") = Convert.DBNull
        End Sub
    End Class

End Class
