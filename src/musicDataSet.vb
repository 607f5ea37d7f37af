Imports System.Data.OleDb

''' <summary>
''' The typed dataset of the library database music.mdb: table1 holds the tracks and table2 the
''' playlist entries, each keyed by its autoincrement seq.
''' </summary>
<System.ComponentModel.DesignerCategory("code")> _
Partial Public Class musicDataSet
    Inherits DataSet

    ''' <summary>
    ''' Each table builds its columns in its own constructor; the dataset constructor then adds both
    ''' tables to Tables.
    ''' </summary>
    Public ReadOnly Table1 As New Table1DataTable
    Public ReadOnly Table2 As New Table2DataTable

    Public Sub New()
        DataSetName = "musicDataSet"
        Tables.Add(Table1)
        Tables.Add(Table2)
    End Sub

    ''' <summary>Adds the columns, seq first as the autoincrement key; new rows count down from -1
    ''' until the database gives them their seq.</summary>
    Private Shared Sub AddColumns(ByVal table As DataTable, ByVal columns As String)
        ' seq is added first, so it leads each table, just as it leads the adapter's SELECT list.
        Dim seq As DataColumn = table.Columns.Add("seq", GetType(Integer))
        seq.AutoIncrement = True
        ' A seed and step of -1 number new rows -1, -2, -3 and so on, keeping them apart from
        ' positive keys.
        seq.AutoIncrementSeed = -1
        seq.AutoIncrementStep = -1
        ' The key is what lets Rows.Find, and so FindByseq, look up a row by seq.
        table.PrimaryKey = {seq}
        ' Each entry is name:type with a System type name, e.g. "bpm:Int32" adds bpm as
        ' System.Int32; the names are used exactly as split, so the list must hold no spaces, and
        ' an unknown type name makes Type.GetType return Nothing.
        For Each column As String In columns.Split(","c)
            Dim parts() As String = column.Split(":"c)
            table.Columns.Add(parts(0), Type.GetType("System." & parts(1)))
        Next
    End Sub

    Public Class Table1DataTable
        Inherits DataTable

        ''' <summary>
        ''' This order is both the table's column order and Table1TableAdapter's SELECT list, so
        ''' every name here must be a column of table1 in the file.
        ''' </summary>
        Friend Const ColumnList As String = "artist:String,title:String,album:String,genre:String,year:String,comment:String,filename:String,filepath:String,mysize:Int32,filedatetime:DateTime,lastplayed:DateTime,tracklength:String,vbr:String,bitrate:String,samplerate:String,bpm:Int32,mpegtype:String,protection:String,lyrics:String,bio:String,check:Boolean,playlistorder:Int32,rand:Int32,karaoke:Boolean,karaoketimes:String,cover:Boolean"

        Public Sub New()
            MyBase.New("table1")
            AddColumns(Me, ColumnList)
        End Sub

        Public ReadOnly Property Count() As Integer
            Get
                Return Rows.Count
            End Get
        End Property

        ''' <summary>
        ''' Gives Nothing when no row has that seq.
        ''' </summary>
        Public Function FindByseq(ByVal seq As Integer) As Table1Row
            Return CType(Rows.Find(seq), Table1Row)
        End Function

        ''' <summary>
        ''' Makes every row of this table, whether from NewRow or Fill, a Table1Row, so its typed
        ''' properties can be used.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New Table1Row(builder)
        End Function

        Protected Overrides Function GetRowType() As Type
            Return GetType(Table1Row)
        End Function

        ''' <summary>
        ''' Clone and Copy create their table through this, so they give a Table1DataTable.
        ''' </summary>
        Protected Overrides Function CreateInstance() As DataTable
            Return New Table1DataTable
        End Function
    End Class

    Public Class Table2DataTable
        Inherits DataTable

        ''' <summary>
        ''' Also the SELECT list of Table2TableAdapter.
        ''' </summary>
        Friend Const ColumnList As String = "ID:String,artist:String,title:String,path:String,filename:String,sortorder:Int32"

        Public Sub New()
            MyBase.New("table2")
            AddColumns(Me, ColumnList)
        End Sub

        Public Function FindByseq(ByVal seq As Integer) As Table2Row
            Return CType(Rows.Find(seq), Table2Row)
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New Table2Row(builder)
        End Function

        Protected Overrides Function GetRowType() As Type
            Return GetType(Table2Row)
        End Function

        Protected Overrides Function CreateInstance() As DataTable
            Return New Table2DataTable
        End Function
    End Class

    Public Class Table1Row
        Inherits DataRow

        Friend Sub New(ByVal builder As DataRowBuilder)
            MyBase.New(builder)
        End Sub

        ''' <summary>Reading a null value throws, as a typed row does.</summary>
        Private Function Text(ByVal column As String) As String
            ' A DBNull value throws StrongTypingException instead of being returned; check IsNull
            ' first where a column may be empty.
            If IsNull(column) Then Throw New StrongTypingException("The value for column '" & column & "' in table 'table1' is DBNull.")
            Return CStr(Me(column))
        End Function

        Public Property filepath() As String
            Get
                Return Text("filepath")
            End Get
            Set(ByVal value As String)
                Me("filepath") = value
            End Set
        End Property

        Public Property filename() As String
            Get
                Return Text("filename")
            End Get
            Set(ByVal value As String)
                Me("filename") = value
            End Set
        End Property
    End Class

    Public Class Table2Row
        Inherits DataRow

        Friend Sub New(ByVal builder As DataRowBuilder)
            MyBase.New(builder)
        End Sub
    End Class
End Class

Namespace musicDataSetTableAdapters

    ''' <summary>Fills and saves one table of music.mdb through the OleDb layer; the SELECT names
    ''' every column of the current schema, so an older file without them fails to fill.</summary>
    <System.ComponentModel.DesignerCategory("code")> _
    Public MustInherit Class TableAdapter
        Inherits System.ComponentModel.Component

        Private ReadOnly tableName As String
        Private ReadOnly columnList As String

        Protected Sub New(ByVal tableName As String, ByVal columnList As String)
            Me.tableName = tableName
            Me.columnList = columnList
        End Sub

        Private Function Adapter() As OleDbDataAdapter
            ' Builds a list such as "seq, [artist], [title], ...", with each name taken before its
            ' colon and put in brackets.
            Dim names As String = "seq, " & String.Join(", ", columnList.Split(","c).Select(Function(c) "[" & c.Split(":"c)(0) & "]"))
            ' A new adapter and connection are made for every Fill and Update, reading the
            ' connection string from the settings at that moment.
            Dim result As New OleDbDataAdapter("SELECT " & names & " FROM " & tableName, New OleDbConnection(My.Settings.musicConnectionString))
            ' Attached to the adapter, the builder generates the INSERT, UPDATE and DELETE
            ' commands that Update needs from this SELECT, which must include the key seq.
            Dim builder As New OleDbCommandBuilder(result)
            Return result
        End Function

        Public Function Fill(ByVal dataTable As DataTable) As Integer
            Using source As OleDbDataAdapter = Adapter()
                ' The table is emptied first, so Fill replaces the rows instead of merging them in
                ' by key.
                dataTable.Clear()
                ' Fill opens and closes the connection itself and returns the number of rows
                ' added.
                Return source.Fill(dataTable)
            End Using
        End Function

        Public Function Update(ByVal dataTable As DataTable) As Integer
            Using target As OleDbDataAdapter = Adapter()
                ' Only rows that are Added, Modified or Deleted are sent; the result counts the
                ' rows changed.
                Return target.Update(dataTable)
            End Using
        End Function
    End Class

    Public Class Table1TableAdapter
        Inherits TableAdapter

        Public Sub New()
            MyBase.New("table1", musicDataSet.Table1DataTable.ColumnList)
        End Sub
    End Class

    Public Class Table2TableAdapter
        Inherits TableAdapter

        Public Sub New()
            MyBase.New("table2", musicDataSet.Table2DataTable.ColumnList)
        End Sub
    End Class

End Namespace
