Option Strict Off
Option Explicit On

Imports System.ComponentModel
Imports System.Data.SqlTypes

Namespace ds_shopResultSets
    
    '''<summary>
    '''Represents a typed result set for use with the 'Products1' stored procedure.
    '''</summary>
    Public Class Products1ResultSet
        Inherits Global.System.Data.SqlServerCe.SqlCeResultSet
        
        ''' <summary>
        ''' Set once Dispose has run, so that later calls skip releasing the connection again.
        ''' </summary>
        Private disposed As Boolean = false
        
        ''' <summary>
        ''' Filled by a constructor before Open runs, because Open builds its connection from this
        ''' value and nothing else.
        ''' </summary>
        Private resultSetConnectionString As String = Nothing
        
        ''' <summary>
        ''' Created by Open and left open afterwards, because the result set keeps reading and
        ''' writing through it; Dispose releases it.
        ''' </summary>
        Private sqlCeConnection As Global.System.Data.SqlServerCe.SqlCeConnection = Nothing
        
        ''' <summary>
        ''' Passed to ExecuteResultSet in Open, so it fixes whether this instance can scroll, see
        ''' changes and accept edits.
        ''' </summary>
        Private resultSetOptions As Global.System.Data.SqlServerCe.ResultSetOptions
        
        '''<summary>
        '''Creates a new Products1ResultSet.
        '''</summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            ' Scrollable is what lets MoveToRow jump with ReadAbsolute, Sensitive lets the result
            ' set see changes made through it, and Updatable is what Insert, Delete and the
            ' property setters rely on.
            Me.resultSetOptions = ((Global.System.Data.SqlServerCe.ResultSetOptions.Scrollable _
                        Or Global.System.Data.SqlServerCe.ResultSetOptions.Sensitive)  _
                        Or Global.System.Data.SqlServerCe.ResultSetOptions.Updatable)
            ' The branch only changes where the database file is looked for; both branches end in
            ' the same call to Open.
            If Global.iCart2013.ds_shopDataSetUtil.DesignerUtil.IsDesignTime Then
                'When in the Designer, we cannot use relative paths, so we hard code the output path of the project.
                Me.resultSetConnectionString = "Data Source=C:\CODE\小软件\SmartDeviceDVviewer\SmartDeviceDVviewer\ds_shop.sdf"
            Else
                ' Builds the path from the folder part of the running assembly's CodeBase. For an
                ' assembly in folder X, the result is "Data Source =X\ds_shop.sdf;", so the
                ' database file must sit beside the executable.
                Me.resultSetConnectionString = ("Data Source ="  _
                            + (Global.System.IO.Path.GetDirectoryName(Global.System.Reflection.Assembly.GetExecutingAssembly.GetName.CodeBase) + "\ds_shop.sdf;"))
            End If
            ' Open runs inside the constructor, so a missing file or a failed connection surfaces
            ' as an exception from New, and no half-built object is returned.
            Me.Open
        End Sub
        
        '''<summary>
        '''Creates a new Products1ResultSet with the specified connection.
        '''</summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal connectionString As String, ByVal options As Global.System.Data.SqlServerCe.ResultSetOptions)
            MyBase.New
            ' The caller's string is used as given, with no path resolution like the one in the
            ' parameterless constructor.
            Me.resultSetConnectionString = connectionString
            ' The options are taken as given and are not combined with any defaults. Leaving out
            ' Scrollable or Updatable here takes away what MoveToRow or the editing members rely
            ' on.
            Me.resultSetOptions = options
            Me.Open
        End Sub
        
        '''<summary>
        '''Provides direct acess to the database connection used by the result set.  Modifying or performing commands on the connection will adversely affect the result set.
        '''</summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Connection() As Global.System.Data.SqlServerCe.SqlCeConnection
            Get
                ' Returns the same connection object the result set reads through. It is replaced
                ' each time Open runs and is disposed together with this object.
                Return Me.sqlCeConnection
            End Get
        End Property
        
        ''' <summary>
        ''' Reads and writes the 编号 column of the current row, so a row must be positioned first,
        ''' for example with MoveToRow. An InvalidCastException from the read is rethrown as
        ''' StrongTypingException, which is why callers check Is编号Null before reading.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property 编号() As String
            Get
                Try 
                    Return MyBase.GetString(MyBase.GetOrdinal("编号"))
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("StrongTyping_CananotAccessDBNull", e)
                End Try
            End Get
            Set
                MyBase.SetString(MyBase.GetOrdinal("编号"), value)
            End Set
        End Property
        
        '''<summary>
        '''Connects and executes the stored procedure as a table valued function.
        '''</summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Open()
            ' Declared before the Try so that the Finally block can see it and dispose it even
            ' when opening the connection throws first.
            Dim command As Global.System.Data.SqlServerCe.SqlCeCommand = Nothing
            Try 
                ' Each call makes a new connection from resultSetConnectionString and stores it in
                ' the field that Connection and Dispose use.
                Me.sqlCeConnection = New Global.System.Data.SqlServerCe.SqlCeConnection(Me.resultSetConnectionString)
                Me.sqlCeConnection.Open
                command = Me.sqlCeConnection.CreateCommand
                command.CommandText = "Products1"
                ' With TableDirect, CommandText names a table, and the whole table is opened
                ' directly, with no SQL text.
                command.CommandType = Global.System.Data.CommandType.TableDirect
                ' Passing Me makes ExecuteResultSet fill this instance rather than return a new
                ' result set, which is how the inherited read, write and positioning members
                ' become usable.
                command.ExecuteResultSet(Me.resultSetOptions, Me)
            Finally
                ' Only the command is disposed. The connection must stay open because the result
                ' set still depends on it.
                If (Not (command) Is Nothing) Then
                    CType(command,Global.System.IDisposable).Dispose
                End If
            End Try
        End Sub
        
        '<summary>
        'Moves record pointer to the specified row.
        '</summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub MoveToRow(ByVal Row As Integer)
            ' Row is passed straight to ReadAbsolute, which needs the Scrollable option set in the
            ' constructors.
            MyBase.ReadAbsolute(Row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub DeleteRecord()
            ' Removes whichever row is current, so position the result set with MoveToRow first.
            ' This needs the Updatable option.
            MyBase.Delete
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Is编号Null() As Boolean
            ' Checks the current row's 编号 value for DBNull without reading it, so it never raises
            ' the StrongTypingException that the property getter can.
            Return MyBase.IsDBNull(MyBase.GetOrdinal("编号"))
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Set编号Null()
            ' Writes DBNull into the column, which the typed setter cannot do because it takes a
            ' String.
            MyBase.SetValue(MyBase.GetOrdinal("编号"), Global.System.DBNull.Value)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub AddProducts1Record(ByVal 编号 As String)
            ' CreateRecord gives a record shaped like this result set's columns. Values are set by
            ' column name and the record is added with Insert, which needs the Updatable option.
            Dim rec As Global.System.Data.SqlServerCe.SqlCeUpdatableRecord = MyBase.CreateRecord
            rec("编号") = 编号
            MyBase.Insert(rec)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Bind(ByVal bindingSource As Global.System.Windows.Forms.BindingSource)
            ' Uses ResultSetView rather than the result set itself as the DataSource. Bound
            ' controls then work on the rows this object holds, so it must outlive the binding.
            bindingSource.DataSource = Me.ResultSetView
        End Sub
        
        '''<summary>
        '''Releases the resources used by the Products1ResultSet.
        '''</summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub Dispose(disposing As Boolean)
            ' The whole body sits in Try/Finally, so the base class Dispose runs on every call,
            ' including the early Return on a repeat call.
            Try 
                If (Me.disposed = true) Then
                    Return
                End If
                ' The connection, a managed object, is released only when disposing is True, that
                ' is, when Dispose is called explicitly.
                If disposing Then
                    Me.sqlCeConnection.Dispose
                End If
                Me.disposed = true
            Finally
                ' Runs after the connection has been released, so the base result set is closed
                ' last.
                MyBase.Dispose(disposing)
            End Try
        End Sub
    End Class
    
    '''<summary>
    '''Represents a typed result set for use with the 'OrderDetails1' stored procedure.
    '''</summary>
    Public Class OrderDetails1ResultSet
        Inherits Global.System.Data.SqlServerCe.SqlCeResultSet
        
        ''' <summary>
        ''' As in Products1ResultSet: guards the connection against being released twice.
        ''' </summary>
        Private disposed As Boolean = false
        
        Private resultSetConnectionString As String = Nothing
        
        ''' <summary>
        ''' Opened by Open and kept open for the life of this result set.
        ''' </summary>
        Private sqlCeConnection As Global.System.Data.SqlServerCe.SqlCeConnection = Nothing
        
        Private resultSetOptions As Global.System.Data.SqlServerCe.ResultSetOptions
        
        '''<summary>
        '''Creates a new OrderDetails1ResultSet.
        '''</summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            ' The same Scrollable, Sensitive and Updatable mix as Products1ResultSet, so
            ' MoveToRow, DeleteRecord, the setters and AddOrderDetails1Record all work by default.
            Me.resultSetOptions = ((Global.System.Data.SqlServerCe.ResultSetOptions.Scrollable _
                        Or Global.System.Data.SqlServerCe.ResultSetOptions.Sensitive)  _
                        Or Global.System.Data.SqlServerCe.ResultSetOptions.Updatable)
            If Global.iCart2013.ds_shopDataSetUtil.DesignerUtil.IsDesignTime Then
                'When in the Designer, we cannot use relative paths, so we hard code the output path of the project.
                Me.resultSetConnectionString = "Data Source=C:\CODE\小软件\SmartDeviceDVviewer\SmartDeviceDVviewer\ds_shop.sdf"
            Else
                ' Resolves the database as ds_shop.sdf next to the running assembly, the same file
                ' the other classes open.
                Me.resultSetConnectionString = ("Data Source ="  _
                            + (Global.System.IO.Path.GetDirectoryName(Global.System.Reflection.Assembly.GetExecutingAssembly.GetName.CodeBase) + "\ds_shop.sdf;"))
            End If
            ' Opening here means the OrderDetails1 table is attached before the constructor
            ' returns.
            Me.Open
        End Sub
        
        '''<summary>
        '''Creates a new OrderDetails1ResultSet with the specified connection.
        '''</summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal connectionString As String, ByVal options As Global.System.Data.SqlServerCe.ResultSetOptions)
            MyBase.New
            Me.resultSetConnectionString = connectionString
            ' Options are used exactly as supplied. A read-only choice makes the setters and
            ' AddOrderDetails1Record unusable.
            Me.resultSetOptions = options
            Me.Open
        End Sub
        
        '''<summary>
        '''Provides direct acess to the database connection used by the result set.  Modifying or performing commands on the connection will adversely affect the result set.
        '''</summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Connection() As Global.System.Data.SqlServerCe.SqlCeConnection
            Get
                Return Me.sqlCeConnection
            End Get
        End Property
        
        ''' <summary>
        ''' An InvalidCastException from the read is turned into StrongTypingException, so test
        ''' Is编号Null first.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property 编号() As String
            Get
                Try 
                    Return MyBase.GetString(MyBase.GetOrdinal("编号"))
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("StrongTyping_CananotAccessDBNull", e)
                End Try
            End Get
            Set
                MyBase.SetString(MyBase.GetOrdinal("编号"), value)
            End Set
        End Property
        
        ''' <summary>
        ''' Handled the same way as 编号: the read is wrapped, and Is商品Null and Set商品Null cover the
        ''' DBNull case.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property 商品() As String
            Get
                Try 
                    Return MyBase.GetString(MyBase.GetOrdinal("商品"))
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("StrongTyping_CananotAccessDBNull", e)
                End Try
            End Get
            Set
                MyBase.SetString(MyBase.GetOrdinal("商品"), value)
            End Set
        End Property
        
        ''' <summary>
        ''' Unlike the string columns, the read is not wrapped in a Try, and this column has no
        ''' Is…Null or Set…Null helpers. Any exception from GetDecimal reaches the caller unchanged.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property 数量() As Decimal
            Get
                Return MyBase.GetDecimal(MyBase.GetOrdinal("数量"))
            End Get
            Set
                MyBase.SetDecimal(MyBase.GetOrdinal("数量"), value)
            End Set
        End Property
        
        ''' <summary>
        ''' Same pattern as 数量: a plain decimal read and write on the current row, with no null
        ''' handling in this class.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property 价格() As Decimal
            Get
                Return MyBase.GetDecimal(MyBase.GetOrdinal("价格"))
            End Get
            Set
                MyBase.SetDecimal(MyBase.GetOrdinal("价格"), value)
            End Set
        End Property
        
        '''<summary>
        '''Connects and executes the stored procedure as a table valued function.
        '''</summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Open()
            Dim command As Global.System.Data.SqlServerCe.SqlCeCommand = Nothing
            Try 
                Me.sqlCeConnection = New Global.System.Data.SqlServerCe.SqlCeConnection(Me.resultSetConnectionString)
                Me.sqlCeConnection.Open
                command = Me.sqlCeConnection.CreateCommand
                ' TableDirect opens the OrderDetails1 table by this name; renaming the table means
                ' changing this string.
                command.CommandText = "OrderDetails1"
                command.CommandType = Global.System.Data.CommandType.TableDirect
                ' Fills this instance in place, as in Products1ResultSet.
                command.ExecuteResultSet(Me.resultSetOptions, Me)
            Finally
                ' The command is disposed in all cases, while the connection opened above stays
                ' alive for the result set.
                If (Not (command) Is Nothing) Then
                    CType(command,Global.System.IDisposable).Dispose
                End If
            End Try
        End Sub
        
        '<summary>
        'Moves record pointer to the specified row.
        '</summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub MoveToRow(ByVal Row As Integer)
            ' Positions the current row used by all typed properties and by DeleteRecord.
            MyBase.ReadAbsolute(Row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub DeleteRecord()
            ' Deletes the current row through the updatable result set.
            MyBase.Delete
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Is编号Null() As Boolean
            Return MyBase.IsDBNull(MyBase.GetOrdinal("编号"))
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Set编号Null()
            MyBase.SetValue(MyBase.GetOrdinal("编号"), Global.System.DBNull.Value)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Is商品Null() As Boolean
            ' Lets callers avoid the StrongTypingException the 商品 getter raises on a failed read.
            Return MyBase.IsDBNull(MyBase.GetOrdinal("商品"))
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Set商品Null()
            ' Stores DBNull in 商品, which the String setter cannot express.
            MyBase.SetValue(MyBase.GetOrdinal("商品"), Global.System.DBNull.Value)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub AddOrderDetails1Record(ByVal 编号 As String, ByVal 商品 As String, ByVal 数量 As Decimal, ByVal 价格 As Decimal)
            ' The four arguments go into the columns with matching names, and Insert then adds the
            ' record as one new row.
            Dim rec As Global.System.Data.SqlServerCe.SqlCeUpdatableRecord = MyBase.CreateRecord
            rec("编号") = 编号
            rec("商品") = 商品
            rec("数量") = 数量
            rec("价格") = 价格
            MyBase.Insert(rec)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Bind(ByVal bindingSource As Global.System.Windows.Forms.BindingSource)
            ' Binds the result set's view, so grid edits flow back through this updatable result
            ' set.
            bindingSource.DataSource = Me.ResultSetView
        End Sub
        
        '''<summary>
        '''Releases the resources used by the OrderDetails1ResultSet.
        '''</summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub Dispose(disposing As Boolean)
            ' A repeat call returns early, but the Finally still calls the base Dispose each time.
            Try 
                If (Me.disposed = true) Then
                    Return
                End If
                If disposing Then
                    ' Only explicit disposal releases the connection.
                    Me.sqlCeConnection.Dispose
                End If
                Me.disposed = true
            Finally
                MyBase.Dispose(disposing)
            End Try
        End Sub
    End Class
    
    '''<summary>
    '''Represents a typed result set for use with the 'ProductsImage' stored procedure.
    '''</summary>
    Public Class ProductsImageResultSet
        Inherits Global.System.Data.SqlServerCe.SqlCeResultSet
        
        ''' <summary>
        ''' Tracks disposal as in the other classes, so the connection is released once.
        ''' </summary>
        Private disposed As Boolean = false
        
        Private resultSetConnectionString As String = Nothing
        
        Private sqlCeConnection As Global.System.Data.SqlServerCe.SqlCeConnection = Nothing
        
        Private resultSetOptions As Global.System.Data.SqlServerCe.ResultSetOptions
        
        '''<summary>
        '''Creates a new ProductsImageResultSet.
        '''</summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            ' Updatable is included so AddProductsImageRecord and DeleteRecord can change the
            ' ProductsImage table.
            Me.resultSetOptions = ((Global.System.Data.SqlServerCe.ResultSetOptions.Scrollable _
                        Or Global.System.Data.SqlServerCe.ResultSetOptions.Sensitive)  _
                        Or Global.System.Data.SqlServerCe.ResultSetOptions.Updatable)
            If Global.iCart2013.ds_shopDataSetUtil.DesignerUtil.IsDesignTime Then
                'When in the Designer, we cannot use relative paths, so we hard code the output path of the project.
                Me.resultSetConnectionString = "Data Source=C:\CODE\小软件\SmartDeviceDVviewer\SmartDeviceDVviewer\ds_shop.sdf"
            Else
                ' Points at the same ds_shop.sdf beside the running assembly as the other result
                ' sets.
                Me.resultSetConnectionString = ("Data Source ="  _
                            + (Global.System.IO.Path.GetDirectoryName(Global.System.Reflection.Assembly.GetExecutingAssembly.GetName.CodeBase) + "\ds_shop.sdf;"))
            End If
            ' Attaches the ProductsImage table before the constructor returns.
            Me.Open
        End Sub
        
        '''<summary>
        '''Creates a new ProductsImageResultSet with the specified connection.
        '''</summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal connectionString As String, ByVal options As Global.System.Data.SqlServerCe.ResultSetOptions)
            MyBase.New
            Me.resultSetConnectionString = connectionString
            ' Caller-supplied options replace the default mix entirely.
            Me.resultSetOptions = options
            Me.Open
        End Sub
        
        '''<summary>
        '''Provides direct acess to the database connection used by the result set.  Modifying or performing commands on the connection will adversely affect the result set.
        '''</summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Connection() As Global.System.Data.SqlServerCe.SqlCeConnection
            Get
                ' Connection is the only typed member here besides the record methods. This class
                ' has no column properties, so 图像 is read through the inherited members of the
                ' base result set.
                Return Me.sqlCeConnection
            End Get
        End Property
        
        '''<summary>
        '''Connects and executes the stored procedure as a table valued function.
        '''</summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Open()
            Dim command As Global.System.Data.SqlServerCe.SqlCeCommand = Nothing
            Try 
                Me.sqlCeConnection = New Global.System.Data.SqlServerCe.SqlCeConnection(Me.resultSetConnectionString)
                Me.sqlCeConnection.Open
                command = Me.sqlCeConnection.CreateCommand
                ' Opens the ProductsImage table by name through TableDirect.
                command.CommandText = "ProductsImage"
                command.CommandType = Global.System.Data.CommandType.TableDirect
                ' Fills this instance in place instead of creating a second result set.
                command.ExecuteResultSet(Me.resultSetOptions, Me)
            Finally
                ' Disposes only the command, so the connection survives for later reads.
                If (Not (command) Is Nothing) Then
                    CType(command,Global.System.IDisposable).Dispose
                End If
            End Try
        End Sub
        
        '<summary>
        'Moves record pointer to the specified row.
        '</summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub MoveToRow(ByVal Row As Integer)
            ' Needed before inherited reads or DeleteRecord, since both act on the current row.
            MyBase.ReadAbsolute(Row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub DeleteRecord()
            ' Removes the current image row.
            MyBase.Delete
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub AddProductsImageRecord(ByVal 图像 As Byte())
            ' Only 图像 is set here. Any other column of the table is left to whatever value the
            ' database gives a new record.
            Dim rec As Global.System.Data.SqlServerCe.SqlCeUpdatableRecord = MyBase.CreateRecord
            rec("图像") = 图像
            MyBase.Insert(rec)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Bind(ByVal bindingSource As Global.System.Windows.Forms.BindingSource)
            ' Hands the result set's view to the binding source for data-bound controls.
            bindingSource.DataSource = Me.ResultSetView
        End Sub
        
        '''<summary>
        '''Releases the resources used by the ProductsImageResultSet.
        '''</summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub Dispose(disposing As Boolean)
            ' The early Return still passes through Finally, so the base Dispose always runs.
            Try 
                If (Me.disposed = true) Then
                    Return
                End If
                If disposing Then
                    ' Releases the connection that Open created, only on explicit disposal.
                    Me.sqlCeConnection.Dispose
                End If
                Me.disposed = true
            Finally
                MyBase.Dispose(disposing)
            End Try
        End Sub
    End Class
    
    '''<summary>
    '''Represents a typed result set for use with the 'OrderDetails' stored procedure.
    '''</summary>
    Public Class OrderDetailsResultSet
        Inherits Global.System.Data.SqlServerCe.SqlCeResultSet
        
        ''' <summary>
        ''' Guards against releasing the connection twice, as in the other classes.
        ''' </summary>
        Private disposed As Boolean = false
        
        Private resultSetConnectionString As String = Nothing
        
        Private sqlCeConnection As Global.System.Data.SqlServerCe.SqlCeConnection = Nothing
        
        Private resultSetOptions As Global.System.Data.SqlServerCe.ResultSetOptions
        
        '''<summary>
        '''Creates a new OrderDetailsResultSet.
        '''</summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            ' The default options allow scrolling, seeing changes and editing, which every editing
            ' member in this class relies on.
            Me.resultSetOptions = ((Global.System.Data.SqlServerCe.ResultSetOptions.Scrollable _
                        Or Global.System.Data.SqlServerCe.ResultSetOptions.Sensitive)  _
                        Or Global.System.Data.SqlServerCe.ResultSetOptions.Updatable)
            If Global.iCart2013.ds_shopDataSetUtil.DesignerUtil.IsDesignTime Then
                'When in the Designer, we cannot use relative paths, so we hard code the output path of the project.
                Me.resultSetConnectionString = "Data Source=C:\CODE\小软件\SmartDeviceDVviewer\SmartDeviceDVviewer\ds_shop.sdf"
            Else
                ' The runtime path is ds_shop.sdf in the folder of the running assembly.
                Me.resultSetConnectionString = ("Data Source ="  _
                            + (Global.System.IO.Path.GetDirectoryName(Global.System.Reflection.Assembly.GetExecutingAssembly.GetName.CodeBase) + "\ds_shop.sdf;"))
            End If
            ' The OrderDetails table is opened before construction finishes, so failures surface
            ' from New.
            Me.Open
        End Sub
        
        '''<summary>
        '''Creates a new OrderDetailsResultSet with the specified connection.
        '''</summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal connectionString As String, ByVal options As Global.System.Data.SqlServerCe.ResultSetOptions)
            MyBase.New
            Me.resultSetConnectionString = connectionString
            ' Options come from the caller unchanged. Scrollable and Updatable must be included
            ' for MoveToRow and edits to work.
            Me.resultSetOptions = options
            Me.Open
        End Sub
        
        '''<summary>
        '''Provides direct acess to the database connection used by the result set.  Modifying or performing commands on the connection will adversely affect the result set.
        '''</summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Connection() As Global.System.Data.SqlServerCe.SqlCeConnection
            Get
                ' Exposes the live connection that this result set reads through.
                Return Me.sqlCeConnection
            End Get
        End Property
        
        ''' <summary>
        ''' A plain Int32 read with no Try and no null helpers, so a DBNull here reaches the caller
        ''' as whatever GetInt32 throws.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ID() As Integer
            Get
                Return MyBase.GetInt32(MyBase.GetOrdinal("ID"))
            End Get
            Set
                MyBase.SetInt32(MyBase.GetOrdinal("ID"), value)
            End Set
        End Property
        
        ''' <summary>
        ''' OrderID is the only integer column whose read is wrapped into StrongTypingException, and
        ''' it has IsOrderIDNull and SetOrderIDNull to go with it.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property OrderID() As Integer
            Get
                Try 
                    Return MyBase.GetInt32(MyBase.GetOrdinal("OrderID"))
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("StrongTyping_CananotAccessDBNull", e)
                End Try
            End Get
            Set
                MyBase.SetInt32(MyBase.GetOrdinal("OrderID"), value)
            End Set
        End Property
        
        ''' <summary>
        ''' Read and written like ID, with no DBNull handling.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ProductID() As Integer
            Get
                Return MyBase.GetInt32(MyBase.GetOrdinal("ProductID"))
            End Get
            Set
                MyBase.SetInt32(MyBase.GetOrdinal("ProductID"), value)
            End Set
        End Property
        
        ''' <summary>
        ''' The string columns BarCode, UserCode and ProductName all share this pattern: a wrapped
        ''' read plus Is…Null and Set…Null helpers.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property BarCode() As String
            Get
                Try 
                    Return MyBase.GetString(MyBase.GetOrdinal("BarCode"))
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("StrongTyping_CananotAccessDBNull", e)
                End Try
            End Get
            Set
                MyBase.SetString(MyBase.GetOrdinal("BarCode"), value)
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property UserCode() As String
            Get
                Try 
                    Return MyBase.GetString(MyBase.GetOrdinal("UserCode"))
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("StrongTyping_CananotAccessDBNull", e)
                End Try
            End Get
            Set
                MyBase.SetString(MyBase.GetOrdinal("UserCode"), value)
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ProductName() As String
            Get
                Try 
                    Return MyBase.GetString(MyBase.GetOrdinal("ProductName"))
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("StrongTyping_CananotAccessDBNull", e)
                End Try
            End Get
            Set
                MyBase.SetString(MyBase.GetOrdinal("ProductName"), value)
            End Set
        End Property
        
        ''' <summary>
        ''' UnitPrice and Quantity are plain decimal reads with no null helpers in this class.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property UnitPrice() As Decimal
            Get
                Return MyBase.GetDecimal(MyBase.GetOrdinal("UnitPrice"))
            End Get
            Set
                MyBase.SetDecimal(MyBase.GetOrdinal("UnitPrice"), value)
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Quantity() As Decimal
            Get
                Return MyBase.GetDecimal(MyBase.GetOrdinal("Quantity"))
            End Get
            Set
                MyBase.SetDecimal(MyBase.GetOrdinal("Quantity"), value)
            End Set
        End Property
        
        '''<summary>
        '''Connects and executes the stored procedure as a table valued function.
        '''</summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Open()
            Dim command As Global.System.Data.SqlServerCe.SqlCeCommand = Nothing
            Try 
                Me.sqlCeConnection = New Global.System.Data.SqlServerCe.SqlCeConnection(Me.resultSetConnectionString)
                Me.sqlCeConnection.Open
                command = Me.sqlCeConnection.CreateCommand
                ' TableDirect opens the OrderDetails table by name.
                command.CommandText = "OrderDetails"
                command.CommandType = Global.System.Data.CommandType.TableDirect
                ' ExecuteResultSet fills this instance with the table's rows.
                command.ExecuteResultSet(Me.resultSetOptions, Me)
            Finally
                ' Disposes only the command; the connection must stay open.
                If (Not (command) Is Nothing) Then
                    CType(command,Global.System.IDisposable).Dispose
                End If
            End Try
        End Sub
        
        '<summary>
        'Moves record pointer to the specified row.
        '</summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub MoveToRow(ByVal Row As Integer)
            ' Sets the current row for every typed property, the null helpers and DeleteRecord.
            MyBase.ReadAbsolute(Row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub DeleteRecord()
            ' Deletes the current row; this needs Updatable.
            MyBase.Delete
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsOrderIDNull() As Boolean
            ' Safe test before reading OrderID, whose getter wraps failures in
            ' StrongTypingException.
            Return MyBase.IsDBNull(MyBase.GetOrdinal("OrderID"))
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetOrderIDNull()
            ' Writes DBNull, which the Integer setter cannot express.
            MyBase.SetValue(MyBase.GetOrdinal("OrderID"), Global.System.DBNull.Value)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsBarCodeNull() As Boolean
            ' Check before reading BarCode to avoid the StrongTypingException from a failed read.
            Return MyBase.IsDBNull(MyBase.GetOrdinal("BarCode"))
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetBarCodeNull()
            MyBase.SetValue(MyBase.GetOrdinal("BarCode"), Global.System.DBNull.Value)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsUserCodeNull() As Boolean
            ' Check before reading UserCode for the same reason.
            Return MyBase.IsDBNull(MyBase.GetOrdinal("UserCode"))
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetUserCodeNull()
            MyBase.SetValue(MyBase.GetOrdinal("UserCode"), Global.System.DBNull.Value)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsProductNameNull() As Boolean
            ' Check before reading ProductName for the same reason.
            Return MyBase.IsDBNull(MyBase.GetOrdinal("ProductName"))
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetProductNameNull()
            MyBase.SetValue(MyBase.GetOrdinal("ProductName"), Global.System.DBNull.Value)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub AddOrderDetailsRecord(ByVal ID As Integer, ByVal OrderID As Integer, ByVal ProductID As Integer, ByVal BarCode As String, ByVal UserCode As String, ByVal ProductName As String, ByVal UnitPrice As Decimal, ByVal Quantity As Decimal)
            ' All eight columns are filled by name, including ID, and Insert adds the record as
            ' one new row.
            Dim rec As Global.System.Data.SqlServerCe.SqlCeUpdatableRecord = MyBase.CreateRecord
            rec("ID") = ID
            rec("OrderID") = OrderID
            rec("ProductID") = ProductID
            rec("BarCode") = BarCode
            rec("UserCode") = UserCode
            rec("ProductName") = ProductName
            rec("UnitPrice") = UnitPrice
            rec("Quantity") = Quantity
            MyBase.Insert(rec)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Bind(ByVal bindingSource As Global.System.Windows.Forms.BindingSource)
            ' Binds the view of this result set, so the binding depends on this object staying
            ' undisposed.
            bindingSource.DataSource = Me.ResultSetView
        End Sub
        
        '''<summary>
        '''Releases the resources used by the OrderDetailsResultSet.
        '''</summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub Dispose(disposing As Boolean)
            ' A repeat call returns early, yet the Finally still forwards to the base Dispose.
            Try 
                If (Me.disposed = true) Then
                    Return
                End If
                If disposing Then
                    ' Releases the connection only when disposing explicitly.
                    Me.sqlCeConnection.Dispose
                End If
                Me.disposed = true
            Finally
                ' Closes the base result set last, after its connection has been handled.
                MyBase.Dispose(disposing)
            End Try
        End Sub
    End Class
    
End Namespace
