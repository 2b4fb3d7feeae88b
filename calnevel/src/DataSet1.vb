Imports System.ComponentModel
Imports System.Data.SqlServerCe

''' <summary>
''' The typed DataSet behind the grids: the twenty tables the forms bind to by name (BindingSource
''' DataMember) and fill through the adapters in DataSet1TableAdapters below. Id columns count down
''' from -1 so rows added in a grid carry a temporary id until Update and the next Fill.
''' </summary>
Partial Public Class DataSet1
    Inherits DataSet
    Implements IListSource

    Private Shared ReadOnly TText As Type = GetType(String)
    Private Shared ReadOnly TInt As Type = GetType(Integer)
    Private Shared ReadOnly TNum As Type = GetType(Double)
    Private Shared ReadOnly TDate As Type = GetType(DateTime)

    ''' <summary>
    ''' Adds the columns given as name/type pairs. An integer key is the primary key, an AutoIncrement
    ''' id with seed -1 and step -1; a text key (a name the user types) is left open here, so the
    ''' new-row line and a row still being typed can stand in the table, and the database's key checks
    ''' it on Update.
    ''' </summary>
    Private Shared Sub Define(ByVal table As DataTable, ByVal key As String, ByVal ParamArray cols() As Object)
        For n As Integer = 0 To cols.Length - 1 Step 2
            table.Columns.Add(CStr(cols(n)), CType(cols(n + 1), Type))
        Next
        If key = "" Then Return
        Dim k As DataColumn = table.Columns(key)
        If k.DataType Is TInt Then
            k.AutoIncrement = True
            k.AutoIncrementSeed = -1
            k.AutoIncrementStep = -1
            table.PrimaryKey = New DataColumn() {k}
        End If
    End Sub

    Public Class tr1DataTable
        Inherits DataTable
        Public Sub New()
            MyBase.New("tr1")
            Define(Me, "id", "id", TInt, "payee", TText, "accounts1", TText, "category", TText, "description", TText, "links", TText, "date", TDate, "amount", TNum, "credit1", TNum, "essentials1", TText, "date1", TDate, "fitid", TText)
        End Sub
    End Class

    Public Class tbalances1DataTable
        Inherits DataTable
        Public Sub New()
            MyBase.New("tbalances1")
            Define(Me, "name1", "name1", TText, "acctid", TText, "type1", TText, "balance", TNum, "date1", TDate, "userid", TText, "password", TText, "bank1", TText, "state1", TText, "supported1", TText)
        End Sub
    End Class

    Public Class tbalances11DataTable
        Inherits DataTable
        Public Sub New()
            MyBase.New("tbalances11")
            Define(Me, "", "name1", TText)
        End Sub
    End Class

    Public Class accounttype1DataTable
        Inherits DataTable
        Public Sub New()
            MyBase.New("accounttype1")
            Define(Me, "", "type1", TText)
        End Sub
    End Class

    Public Class banksall1DataTable
        Inherits DataTable
        Public Sub New()
            MyBase.New("banksall1")
            Define(Me, "", "banks1", TText)
        End Sub
    End Class

    Public Class category1DataTable
        Inherits DataTable
        Public Sub New()
            MyBase.New("category1")
            Define(Me, "category", "category", TText, "budget", TNum)
        End Sub
    End Class

    Public Class taxDataTable
        Inherits DataTable
        Public Sub New()
            MyBase.New("tax")
            Define(Me, "taxp1", "taxp1", TText, "short1", TText)
        End Sub
    End Class

    Public Class tblassets1DataTable
        Inherits DataTable
        Public Sub New()
            MyBase.New("tblassets1")
            Define(Me, "id", "id", TInt, "name1", TText, "description", TText, "type1", TText)
            ' The asset form's error message says fields must be shorter than 100 characters.
            For Each c As String In New String() {"name1", "description", "type1"}
                Columns(c).MaxLength = 100
            Next
        End Sub
    End Class

    Public Class tbletr1DataTable
        Inherits DataTable
        Public Sub New()
            MyBase.New("tbletr1")
            Define(Me, "id", "id", TInt, "name1", TText, "description", TText, "date", TDate, "date1", TDate)
        End Sub
    End Class

    Public Class tblfam1DataTable
        Inherits DataTable
        Public Sub New()
            MyBase.New("tblfam1")
            Define(Me, "id", "name", TText, "relationship", TText, "bdate1", TDate, "id", TInt)
        End Sub
    End Class

    Public Class friendstr1DataTable
        Inherits DataTable
        Public Sub New()
            MyBase.New("friendstr1")
            Define(Me, "id", "id", TInt, "payee", TText, "date", TDate, "amount", TNum, "credit1", TNum)
        End Sub
    End Class

    Public Class friendstr11DataTable
        Inherits DataTable
        Public Sub New()
            MyBase.New("friendstr11")
            Define(Me, "id", "id", TInt, "payee", TText, "description", TText, "date", TDate, "amount", TNum, "credit1", TNum)
        End Sub
    End Class

    Public Class billesotf1DataTable
        Inherits DataTable
        Public Sub New()
            MyBase.New("billesotf1")
            Define(Me, "id", "id", TInt, "payee", TText, "billdate", TDate, "amount", TNum)
        End Sub
    End Class

    Public Class billsr1DataTable
        Inherits DataTable
        Public Sub New()
            MyBase.New("billsr1")
            Define(Me, "id", "id", TInt, "payee", TText, "day", TInt)
        End Sub
    End Class

    Public Class tblprules1DataTable
        Inherits DataTable
        Public Sub New()
            MyBase.New("tblprules1")
            Define(Me, "id", "id", TInt, "payee", TText, "renameto", TText)
        End Sub
    End Class

    Public Class securities1DataTable
        Inherits DataTable
        Public Sub New()
            MyBase.New("securities1")
            Define(Me, "id", "id", TInt, "sec1", TText, "buy1", TNum, "bcom1", TNum, "sale1", TNum, "scom1", TNum, "buydate1", TDate, "saledate1", TDate, "qty", TInt, "comments", TText)
        End Sub
    End Class

    Public Class exchange1DataTable
        Inherits DataTable
        Public Sub New()
            MyBase.New("exchange1")
            Define(Me, "", "name1", TText)
        End Sub
    End Class

    Public Class temptr1DataTable
        Inherits DataTable
        Public Sub New()
            MyBase.New("temptr1")
            Define(Me, "id", "id", TInt, "payee", TText, "accounts", TText, "category", TText, "amount", TNum, "credit1", TNum, "date1", TDate)
        End Sub
    End Class

    Public Class tempvendor1DataTable
        Inherits DataTable
        Public Sub New()
            MyBase.New("tempvendor1")
            Define(Me, "", "vendor1", TText)
        End Sub
    End Class

    Public Class trules1DataTable
        Inherits DataTable
        Public Sub New()
            MyBase.New("trules1")
            Define(Me, "id", "payee", TText, "category", TText, "id", TInt)
        End Sub
    End Class

    Private ReadOnly _tr1 As New tr1DataTable
    Private ReadOnly _tbalances1 As New tbalances1DataTable
    Private ReadOnly _tbalances11 As New tbalances11DataTable
    Private ReadOnly _accounttype1 As New accounttype1DataTable
    Private ReadOnly _banksall1 As New banksall1DataTable
    Private ReadOnly _category1 As New category1DataTable
    Private ReadOnly _tax As New taxDataTable
    Private ReadOnly _tblassets1 As New tblassets1DataTable
    Private ReadOnly _tbletr1 As New tbletr1DataTable
    Private ReadOnly _tblfam1 As New tblfam1DataTable
    Private ReadOnly _friendstr1 As New friendstr1DataTable
    Private ReadOnly _friendstr11 As New friendstr11DataTable
    Private ReadOnly _billesotf1 As New billesotf1DataTable
    Private ReadOnly _billsr1 As New billsr1DataTable
    Private ReadOnly _tblprules1 As New tblprules1DataTable
    Private ReadOnly _securities1 As New securities1DataTable
    Private ReadOnly _exchange1 As New exchange1DataTable
    Private ReadOnly _temptr1 As New temptr1DataTable
    Private ReadOnly _tempvendor1 As New tempvendor1DataTable
    Private ReadOnly _trules1 As New trules1DataTable

    Public Sub New()
        MyBase.New("DataSet1")
        Tables.AddRange(New DataTable() {_tr1, _tbalances1, _tbalances11, _accounttype1, _banksall1, _category1, _tax, _tblassets1, _tbletr1, _tblfam1,
                                         _friendstr1, _friendstr11, _billesotf1, _billsr1, _tblprules1, _securities1, _exchange1, _temptr1, _tempvendor1, _trules1})
    End Sub

    Public ReadOnly Property tr1() As tr1DataTable
        Get
            Return _tr1
        End Get
    End Property
    Public ReadOnly Property tbalances1() As tbalances1DataTable
        Get
            Return _tbalances1
        End Get
    End Property
    Public ReadOnly Property tbalances11() As tbalances11DataTable
        Get
            Return _tbalances11
        End Get
    End Property
    Public ReadOnly Property accounttype1() As accounttype1DataTable
        Get
            Return _accounttype1
        End Get
    End Property
    Public ReadOnly Property banksall1() As banksall1DataTable
        Get
            Return _banksall1
        End Get
    End Property
    Public ReadOnly Property category1() As category1DataTable
        Get
            Return _category1
        End Get
    End Property
    Public ReadOnly Property tax() As taxDataTable
        Get
            Return _tax
        End Get
    End Property
    Public ReadOnly Property tblassets1() As tblassets1DataTable
        Get
            Return _tblassets1
        End Get
    End Property
    Public ReadOnly Property tbletr1() As tbletr1DataTable
        Get
            Return _tbletr1
        End Get
    End Property
    Public ReadOnly Property tblfam1() As tblfam1DataTable
        Get
            Return _tblfam1
        End Get
    End Property
    Public ReadOnly Property friendstr1() As friendstr1DataTable
        Get
            Return _friendstr1
        End Get
    End Property
    Public ReadOnly Property friendstr11() As friendstr11DataTable
        Get
            Return _friendstr11
        End Get
    End Property
    Public ReadOnly Property billesotf1() As billesotf1DataTable
        Get
            Return _billesotf1
        End Get
    End Property
    Public ReadOnly Property billsr1() As billsr1DataTable
        Get
            Return _billsr1
        End Get
    End Property
    Public ReadOnly Property tblprules1() As tblprules1DataTable
        Get
            Return _tblprules1
        End Get
    End Property
    Public ReadOnly Property securities1() As securities1DataTable
        Get
            Return _securities1
        End Get
    End Property
    Public ReadOnly Property exchange1() As exchange1DataTable
        Get
            Return _exchange1
        End Get
    End Property
    Public ReadOnly Property temptr1() As temptr1DataTable
        Get
            Return _temptr1
        End Get
    End Property
    Public ReadOnly Property tempvendor1() As tempvendor1DataTable
        Get
            Return _tempvendor1
        End Get
    End Property
    Public ReadOnly Property trules1() As trules1DataTable
        Get
            Return _trules1
        End Get
    End Property

    ' Mono's DataGridView (6.8) cannot add rows through a bound list. Entering its new-row line calls
    ' AddNew; committing the first cell of that row moves the grid onto a second new-row line (another
    ' AddNew), which commits the half-typed row, cancels the next one and ends in "Index was out of
    ' range" or a constraint error. Its CurrencyManager also moves the grid onto the new-row line before
    ' the grid has the rows of a refill, so a refill starts an AddNew by itself (rows missing, one row
    ' behind). So under Mono a grid that lets the user add rows gets its new-row line from the table
    ' instead (newrow1): a blank row kept Unchanged at the end, so Update leaves it out, whose cells read
    ' Nothing as on the grid's own line; the first value put into it makes it an added row and puts a
    ' fresh blank row after it. The grid's own line is switched off through the list's AllowNew
    ' (TableAdapterBase.keepgrids1). On Windows no grid is taken and the lists act as plain DataViews.

    ''' <summary>BindingSources over this DataSet get each table as a RowsView1.</summary>
    Private Function GetList1() As IList Implements IListSource.GetList
        Return New Views1(Me)
    End Function

    Private ReadOnly Property ContainsListCollection1() As Boolean Implements IListSource.ContainsListCollection
        Get
            Return True
        End Get
    End Property

    ''' <summary>True when the row behind a grid item is its table's blank new-row line.</summary>
    Friend Shared Function isnewrow1(ByVal item As Object) As Boolean
        Dim v As DataRowView = TryCast(item, DataRowView)
        Return v IsNot Nothing AndAlso v.Row.RowState = DataRowState.Unchanged AndAlso v.Row Is v.Row.Table.ExtendedProperties("newrow1")
    End Function

    ''' <summary>Puts a blank, Unchanged new-row line at the end of a table that a grid adds rows to.</summary>
    Friend Shared Sub newrow1(ByVal table As DataTable)
        If Not table.ExtendedProperties.ContainsKey("newrow1") Then AddHandler table.RowChanged, AddressOf lastrow1
        Dim r As DataRow = table.NewRow()
        table.Rows.Add(r)
        r.AcceptChanges()
        table.ExtendedProperties("newrow1") = r
    End Sub

    ''' <summary>A row that code adds behind the new-row line moves that line back to the end.</summary>
    Private Shared Sub lastrow1(ByVal sender As Object, ByVal e As DataRowChangeEventArgs)
        Dim table As DataTable = CType(sender, DataTable)
        Dim r As DataRow = TryCast(table.ExtendedProperties("newrow1"), DataRow)
        If e.Action = DataRowAction.Add AndAlso r IsNot Nothing AndAlso r IsNot e.Row AndAlso r.RowState = DataRowState.Unchanged Then
            table.Rows.Remove(r)
            newrow1(table)
        End If
    End Sub

    ''' <summary>The DataSet's DataViewManager, with each table's list as a RowsView1.</summary>
    Private Class Views1
        Inherits DataViewManager
        Implements ITypedList

        Public Sub New(ByVal ds As DataSet)
            MyBase.New(ds)
        End Sub

        Private Function GetItemProperties1(ByVal listAccessors() As PropertyDescriptor) As PropertyDescriptorCollection Implements ITypedList.GetItemProperties
            If listAccessors IsNot Nothing AndAlso listAccessors.Length > 0 Then
                Return CType(listAccessors(0).GetValue(Me), ITypedList).GetItemProperties(Nothing)
            End If
            Dim tables As New List(Of PropertyDescriptor)
            For Each t As DataTable In DataSet.Tables
                tables.Add(New Table1(t))
            Next
            Return New PropertyDescriptorCollection(tables.ToArray())
        End Function

        Private Function GetListName1(ByVal listAccessors() As PropertyDescriptor) As String Implements ITypedList.GetListName
            Return ""
        End Function
    End Class

    ''' <summary>A table as a member of the DataSet's list: its value is a new RowsView1 over it.</summary>
    Private Class Table1
        Inherits PropertyDescriptor
        Private ReadOnly table As DataTable

        Public Sub New(ByVal table As DataTable)
            MyBase.New(table.TableName, Nothing)
            Me.table = table
        End Sub

        Public Overrides Function GetValue(ByVal component As Object) As Object
            Return New RowsView1(table)
        End Function

        Public Overrides ReadOnly Property ComponentType() As Type
            Get
                Return GetType(DataViewManager)
            End Get
        End Property

        Public Overrides ReadOnly Property PropertyType() As Type
            Get
                Return GetType(IBindingList)
            End Get
        End Property

        Public Overrides ReadOnly Property IsReadOnly() As Boolean
            Get
                Return True
            End Get
        End Property

        Public Overrides Function CanResetValue(ByVal component As Object) As Boolean
            Return False
        End Function

        Public Overrides Sub ResetValue(ByVal component As Object)
        End Sub

        Public Overrides Sub SetValue(ByVal component As Object, ByVal value As Object)
        End Sub

        Public Overrides Function ShouldSerializeValue(ByVal component As Object) As Boolean
            Return False
        End Function
    End Class

    ''' <summary>A table's rows as a grid or combo box lists them, with the cells of Cell1.</summary>
    Public Class RowsView1
        Inherits DataView
        Implements ITypedList
        Private cells As PropertyDescriptorCollection

        Public Sub New(ByVal table As DataTable)
            MyBase.New(table)
        End Sub

        Private Function GetItemProperties1(ByVal listAccessors() As PropertyDescriptor) As PropertyDescriptorCollection Implements ITypedList.GetItemProperties
            If cells Is Nothing Then
                Dim plain As PropertyDescriptorCollection = CType(Table.DefaultView, ITypedList).GetItemProperties(Nothing)
                Dim a(plain.Count - 1) As PropertyDescriptor
                For i As Integer = 0 To a.Length - 1
                    a(i) = New Cell1(plain(i))
                Next
                cells = New PropertyDescriptorCollection(a)
            End If
            Return cells
        End Function

        Private Function GetListName1(ByVal listAccessors() As PropertyDescriptor) As String Implements ITypedList.GetListName
            Return Table.TableName
        End Function
    End Class

    ''' <summary>
    ''' A column's cell: Nothing on the new-row line; a value (not an empty one) put into that line
    ''' makes it an added row and adds the next new-row line.
    ''' </summary>
    Private Class Cell1
        Inherits PropertyDescriptor
        Private ReadOnly plain As PropertyDescriptor

        Public Sub New(ByVal plain As PropertyDescriptor)
            MyBase.New(plain)
            Me.plain = plain
        End Sub

        Public Overrides Function GetValue(ByVal component As Object) As Object
            If isnewrow1(component) Then Return Nothing
            Return plain.GetValue(component)
        End Function

        Public Overrides Sub SetValue(ByVal component As Object, ByVal value As Object)
            If Not isnewrow1(component) Then
                plain.SetValue(component, value)
                Return
            End If
            ' Leaving a cell of the new-row line empty keeps it the new-row line.
            If value Is Nothing OrElse IsDBNull(value) OrElse value.Equals("") Then Return
            Dim r As DataRow = CType(component, DataRowView).Row
            r.SetAdded()
            Try
                plain.SetValue(component, value)
            Catch
                r.AcceptChanges()
                Throw
            End Try
            newrow1(r.Table)
        End Sub

        Public Overrides ReadOnly Property ComponentType() As Type
            Get
                Return plain.ComponentType
            End Get
        End Property

        Public Overrides ReadOnly Property PropertyType() As Type
            Get
                Return plain.PropertyType
            End Get
        End Property

        Public Overrides ReadOnly Property IsReadOnly() As Boolean
            Get
                Return plain.IsReadOnly
            End Get
        End Property

        Public Overrides Function CanResetValue(ByVal component As Object) As Boolean
            Return plain.CanResetValue(component)
        End Function

        Public Overrides Sub ResetValue(ByVal component As Object)
            plain.ResetValue(component)
        End Sub

        Public Overrides Function ShouldSerializeValue(ByVal component As Object) As Boolean
            Return plain.ShouldSerializeValue(component)
        End Function
    End Class
End Class

Namespace DataSet1TableAdapters

    ''' <summary>
    ''' What every adapter shares: Fill and Update of one DataTable over the Test11 database through
    ''' its own select. Update writes added, changed and deleted rows with commands built from that
    ''' select, so the select must name one table and include its key.
    ''' </summary>
    Public MustInherit Class TableAdapterBase
        Private ReadOnly selectSql As String
        Private _clearBeforeFill As Boolean = True

        Protected Sub New(ByVal selectSql As String)
            Me.selectSql = selectSql
        End Sub

        ''' <summary>When True, Fill empties the table first so it replaces rows instead of adding them.</summary>
        Public Property ClearBeforeFill() As Boolean
            Get
                Return _clearBeforeFill
            End Get
            Set(ByVal value As Boolean)
                _clearBeforeFill = value
            End Set
        End Property

        Public Function Fill(ByVal dataTable As DataTable) As Integer
            If Type.GetType("Mono.Runtime") IsNot Nothing Then
                For Each f As Form In Application.OpenForms
                    keepgrids1(f, dataTable)
                Next
            End If
            Dim newrow As DataRow = TryCast(dataTable.ExtendedProperties("newrow1"), DataRow)
            If newrow IsNot Nothing AndAlso newrow.RowState = DataRowState.Unchanged Then dataTable.Rows.Remove(newrow)
            If _clearBeforeFill Then dataTable.Clear()
            Using con As New SqlCeConnection()
                con.ConnectionString = My.Settings.Test11ConnectionString
                con.Open()
                Dim adapter As New SqlCeDataAdapter(selectSql, con)
                Fill = adapter.Fill(dataTable)
            End Using
            If newrow IsNot Nothing Then DataSet1.newrow1(dataTable)
        End Function

        ''' <summary>
        ''' Under Mono, a grid on an open form that lets the user add rows to this table gets the
        ''' table's new-row line in place of its own (see DataSet1.newrow1).
        ''' </summary>
        Private Shared Sub keepgrids1(ByVal parent As Control, ByVal dataTable As DataTable)
            For Each c As Control In parent.Controls
                Dim g As DataGridView = TryCast(c, DataGridView)
                Dim bs As BindingSource = If(g Is Nothing, Nothing, TryCast(g.DataSource, BindingSource))
                Dim view As DataView = If(bs Is Nothing, Nothing, TryCast(bs.List, DataSet1.RowsView1))
                If view IsNot Nothing AndAlso view.Table Is dataTable AndAlso g.AllowUserToAddRows AndAlso Not g.InvokeRequired Then
                    view.AllowNew = False
                    If dataTable.ExtendedProperties("newrow1") Is Nothing Then DataSet1.newrow1(dataTable)
                End If
                keepgrids1(c, dataTable)
            Next
        End Sub

        Public Function Update(ByVal dataTable As DataTable) As Integer
            ' A grid edit still pending on its row (Mono commits it only when the row changes) is
            ' committed first, so Update saves what the grid shows.
            For Each r As DataRow In dataTable.Rows
                If r.HasVersion(DataRowVersion.Proposed) Then r.EndEdit()
            Next
            Using con As New SqlCeConnection()
                con.ConnectionString = My.Settings.Test11ConnectionString
                con.Open()
                Dim adapter As New SqlCeDataAdapter(selectSql, con)
                Dim builder As New SqlCeCommandBuilder(adapter)
                Return adapter.Update(dataTable)
            End Using
        End Function
    End Class

    Public Class tr1TableAdapter
        Inherits TableAdapterBase
        Public Sub New()
            MyBase.New("SELECT id, payee, accounts1, category, description, links, date, amount, credit1, essentials1, date1, fitid FROM tr1")
        End Sub
    End Class

    Public Class tbalances1TableAdapter
        Inherits TableAdapterBase
        Public Sub New()
            MyBase.New("SELECT name1, acctid, type1, balance, date1, userid, password, bank1, state1, supported1 FROM tbalances1")
        End Sub
    End Class

    ''' <summary>The account names again, as a second table for the account combo boxes.</summary>
    Public Class tbalances11TableAdapter
        Inherits TableAdapterBase
        Public Sub New()
            MyBase.New("SELECT name1 FROM tbalances1")
        End Sub
    End Class

    Public Class accounttype1TableAdapter
        Inherits TableAdapterBase
        Public Sub New()
            MyBase.New("SELECT type1 FROM accounttype1")
        End Sub
    End Class

    Public Class banksall1TableAdapter
        Inherits TableAdapterBase
        Public Sub New()
            MyBase.New("SELECT banks1 FROM banksall1")
        End Sub
    End Class

    Public Class category1TableAdapter
        Inherits TableAdapterBase
        Public Sub New()
            MyBase.New("SELECT category, budget FROM category1")
        End Sub
    End Class

    Public Class taxTableAdapter
        Inherits TableAdapterBase
        Public Sub New()
            MyBase.New("SELECT taxp1, short1 FROM tax")
        End Sub
    End Class

    Public Class tblassets1TableAdapter
        Inherits TableAdapterBase
        Public Sub New()
            MyBase.New("SELECT id, name1, description, type1 FROM tblassets1")
        End Sub
    End Class

    Public Class tbletr1TableAdapter
        Inherits TableAdapterBase
        Public Sub New()
            MyBase.New("SELECT id, name1, description, date, date1 FROM tbletr1")
        End Sub
    End Class

    Public Class tblfam1TableAdapter
        Inherits TableAdapterBase
        Public Sub New()
            MyBase.New("SELECT name, relationship, bdate1, id FROM tblfam1")
        End Sub
    End Class

    ''' <summary>Buddy transactions entered directly: the friendstr1 rows without a description.</summary>
    Public Class friendstr1TableAdapter
        Inherits TableAdapterBase
        Public Sub New()
            MyBase.New("SELECT id, payee, date, amount, credit1 FROM friendstr1 WHERE description IS NULL OR description = ''")
        End Sub
    End Class

    ''' <summary>Buddy transactions imported from the register: the friendstr1 rows with a description.</summary>
    Public Class friendstr11TableAdapter
        Inherits TableAdapterBase
        Public Sub New()
            MyBase.New("SELECT id, payee, description, date, amount, credit1 FROM friendstr1 WHERE description <> ''")
        End Sub
    End Class

    Public Class billesotf1TableAdapter
        Inherits TableAdapterBase
        Public Sub New()
            MyBase.New("SELECT id, payee, billdate, amount FROM billesotf1")
        End Sub
    End Class

    Public Class billsr1TableAdapter
        Inherits TableAdapterBase
        Public Sub New()
            MyBase.New("SELECT id, payee, day FROM billsr1")
        End Sub
    End Class

    Public Class tblprules1TableAdapter
        Inherits TableAdapterBase
        Public Sub New()
            MyBase.New("SELECT id, payee, renameto FROM tblprules1")
        End Sub
    End Class

    Public Class securities1TableAdapter
        Inherits TableAdapterBase
        Public Sub New()
            MyBase.New("SELECT id, sec1, buy1, bcom1, sale1, scom1, buydate1, saledate1, qty, comments FROM securities1")
        End Sub
    End Class

    Public Class exchange1TableAdapter
        Inherits TableAdapterBase
        Public Sub New()
            MyBase.New("SELECT name1 FROM exchange1")
        End Sub
    End Class

    Public Class temptr1TableAdapter
        Inherits TableAdapterBase
        Public Sub New()
            MyBase.New("SELECT id, payee, accounts, category, amount, credit1, date1 FROM temptr1")
        End Sub
    End Class

    Public Class tempvendor1TableAdapter
        Inherits TableAdapterBase
        Public Sub New()
            MyBase.New("SELECT vendor1 FROM tempvendor1")
        End Sub
    End Class

    Public Class trules1TableAdapter
        Inherits TableAdapterBase
        Public Sub New()
            MyBase.New("SELECT payee, category, id FROM trules1")
        End Sub
    End Class

End Namespace
