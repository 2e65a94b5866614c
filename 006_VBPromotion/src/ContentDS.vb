''' <summary>
''' Typed DataSet of the content catalogue (tables CodeLanguage, Category, CategoryDesc, Task and
''' Content), written by hand with the tables, columns and members that the pages and Content use.
''' </summary>
<Serializable()> _
Public Class ContentDS
    Inherits DataSet

    ''' <summary>
    ''' Builds the five tables in this order. Only Content gets its own class; the other four are
    ''' plain DataTables from NewTable, so their rows are read by column name.
    ''' </summary>
    Public Sub New()
        DataSetName = "ContentDS"
        Tables.Add(NewTable("CodeLanguage", "LanguageID", GetType(Short), "Name", GetType(String)))
        Tables.Add(NewTable("Category", "CategoryID", GetType(Short), "Name", GetType(String), "ImageURL", GetType(String), _
            "RolloverImageURL", GetType(String), "Sort", GetType(Short)))
        Tables.Add(NewTable("CategoryDesc", "CategoryID", GetType(Short), "LanguageID", GetType(Short), "TaskID", GetType(Short), _
            "Description", GetType(String)))
        Tables.Add(NewTable("Task", "TaskID", GetType(Short), "Name", GetType(String)))
        Tables.Add(New ContentDataTable)
    End Sub

    ''' <summary>
    ''' Reads nameTypePairs as alternating column name and Type. For example, "TaskID",
    ''' GetType(Short), "Name", GetType(String) gives two columns. An odd count makes
    ''' nameTypePairs(i + 1) run past the end and throw.
    ''' </summary>
    Private Shared Function NewTable(ByVal name As String, ByVal ParamArray nameTypePairs() As Object) As DataTable
        Dim table As New DataTable(name)
        For i As Integer = 0 To nameTypePairs.Length - 1 Step 2
            table.Columns.Add(CStr(nameTypePairs(i)), CType(nameTypePairs(i + 1), Type))
        Next
        Return table
    End Function

    ''' <summary>
    ''' The cast works because New adds a ContentDataTable under the name Content.
    ''' </summary>
    Public ReadOnly Property Content() As ContentDataTable
        Get
            Return CType(Tables("Content"), ContentDataTable)
        End Get
    End Property

    Public ReadOnly Property Category() As DataTable
        Get
            Return Tables("Category")
        End Get
    End Property

    Public ReadOnly Property CategoryDesc() As DataTable
        Get
            Return Tables("CategoryDesc")
        End Get
    End Property

    Public Class ContentDataTable
        Inherits DataTable

        Public Sub New()
            MyBase.New("Content")
            ' The table numbers ContentID itself for added rows, starting at 1. Being a Short
            ' column, it tops out at 32767.
            With Columns.Add("ContentID", GetType(Short))
                .AutoIncrement = True
                .AutoIncrementSeed = 1
            End With
            For Each name As String In New String() {"LanguageID", "TaskID", "CategoryID", "Sort", "ContentType"}
                Columns.Add(name, GetType(Short))
            Next
            ' DataTable rejects a string longer than MaxLength when it is set in the cell.
            Columns.Add("Location", GetType(String)).MaxLength = 200
            Columns.Add("Name", GetType(String)).MaxLength = 200
            Columns.Add("Description", GetType(String)).MaxLength = 2500
            For Each name As String In New String() {"IsConverted", "IsOnCD", "IsLocal"}
                Columns.Add(name, GetType(Boolean))
            Next
        End Sub

        ''' <summary>
        ''' CreateInstance, GetRowType and NewRowFromBuilder together make the table build
        ''' ContentRow objects for its rows. They also make copies and clones of the table stay
        ''' ContentDataTables.
        ''' </summary>
        Protected Overrides Function CreateInstance() As DataTable
            Return New ContentDataTable
        End Function

        Protected Overrides Function GetRowType() As Type
            Return GetType(ContentRow)
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New ContentRow(builder)
        End Function
    End Class

    Public Class ContentRow
        Inherits DataRow

        Friend Sub New(ByVal builder As DataRowBuilder)
            MyBase.New(builder)
        End Sub

        Public Property IsOnCD() As Boolean
            Get
                ' CBool fails on a DBNull cell, so the row must hold a value in IsOnCD before this
                ' is read.
                Return CBool(Me("IsOnCD"))
            End Get
            Set(ByVal value As Boolean)
                Me("IsOnCD") = value
            End Set
        End Property
    End Class
End Class
