Option Explicit On 
Option Strict On
Imports System.ComponentModel
Imports System.Data
Imports System.Data.Sql
Imports System.Data.SqlClient
''' <summary>
''' Wraps a SqlDataAdapter for the Content table and also moves the whole typed ContentDS to and
''' from an XML file.
''' </summary>
Public Class Content
    Inherits System.ComponentModel.Component
    ''' <summary>
    ''' SaveToDB pushes changes through this adapter. All four commands share SqlConnection1, which
    ''' the adapter opens and closes itself when it finds it closed.
    ''' </summary>
    Friend WithEvents m_daContent As System.Data.SqlClient.SqlDataAdapter
    Friend WithEvents SqlConnection1 As System.Data.SqlClient.SqlConnection
    Friend WithEvents SqlSelectCommand1 As System.Data.SqlClient.SqlCommand
    Friend WithEvents SqlInsertCommand1 As System.Data.SqlClient.SqlCommand
    ''' <summary>
    ''' The command sets every column from current values but matches on original values.
    ''' Description, IsConverted, IsOnCD and IsLocal also match when both sides are NULL. It then
    ''' re-reads the row by the current ContentID.
    ''' </summary>
    Friend WithEvents SqlUpdateCommand1 As System.Data.SqlClient.SqlCommand
    ''' <summary>
    ''' The command matches only on Original_ parameters, so a deleted row is found by the values it
    ''' had when loaded.
    ''' </summary>
    Friend WithEvents SqlDeleteCommand1 As System.Data.SqlClient.SqlCommand

#Region " Component Designer generated code "

    ''' <summary>
    ''' Adding itself to the container means disposing the container also disposes this component.
    ''' </summary>
    Public Sub New(ByVal Container As System.ComponentModel.IContainer)
        MyClass.New()

        'Required for Windows.Forms Class Composition Designer support
        Container.Add(Me)
    End Sub

    Public Sub New()
        MyBase.New()

        'This call is required by the Component Designer.
        InitializeComponent()
    End Sub
    ''' <summary>
    ''' The field initializer runs before this body, so a passed filename replaces the default path.
    ''' For example, New("D:\x.xml") leaves FileName as "D:\x.xml".
    ''' </summary>
    Public Sub New(ByVal filename As String)

        _fileName = filename

        'This call is required by the Component Designer.
        InitializeComponent()

    End Sub
    'Component overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Child components are disposed only on an explicit Dispose call, not during finalization.
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Component Designer.
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Component Designer.
    'It can be modified using the Component Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.m_daContent = New System.Data.SqlClient.SqlDataAdapter()
        Me.SqlConnection1 = New System.Data.SqlClient.SqlConnection()
        Me.SqlSelectCommand1 = New System.Data.SqlClient.SqlCommand()
        Me.SqlInsertCommand1 = New System.Data.SqlClient.SqlCommand()
        Me.SqlUpdateCommand1 = New System.Data.SqlClient.SqlCommand()
        Me.SqlDeleteCommand1 = New System.Data.SqlClient.SqlCommand()
        '
        'm_daContent
        '
        Me.m_daContent.DeleteCommand = Me.SqlDeleteCommand1
        Me.m_daContent.InsertCommand = Me.SqlInsertCommand1
        Me.m_daContent.SelectCommand = Me.SqlSelectCommand1
        Me.m_daContent.TableMappings.AddRange(New System.Data.Common.DataTableMapping() {New System.Data.Common.DataTableMapping("Table", "Content", New System.Data.Common.DataColumnMapping() {New System.Data.Common.DataColumnMapping("ContentID", "ContentID"), New System.Data.Common.DataColumnMapping("LanguageID", "LanguageID"), New System.Data.Common.DataColumnMapping("TaskID", "TaskID"), New System.Data.Common.DataColumnMapping("CategoryID", "CategoryID"), New System.Data.Common.DataColumnMapping("Location", "Location"), New System.Data.Common.DataColumnMapping("Name", "Name"), New System.Data.Common.DataColumnMapping("Sort", "Sort"), New System.Data.Common.DataColumnMapping("Description", "Description"), New System.Data.Common.DataColumnMapping("ContentType", "ContentType"), New System.Data.Common.DataColumnMapping("IsConverted", "IsConverted"), New System.Data.Common.DataColumnMapping("IsOnCD", "IsOnCD"), New System.Data.Common.DataColumnMapping("IsLocal", "IsLocal")})})
        Me.m_daContent.UpdateCommand = Me.SqlUpdateCommand1
        '
        'SqlConnection1
        '
        Me.SqlConnection1.ConnectionString = "workstation id=WORKSTATION1;packet size=4096;integrated security=SSPI;data source=sqlserver.example" & _
            ";persist security info=False;initial catalog=ClarityResourceCD"
        '
        'SqlSelectCommand1
        '
        Me.SqlSelectCommand1.CommandText = "SELECT ContentID, LanguageID, TaskID, CategoryID, Location, Name, Description, C" & _
            "ontentType, IsConverted, IsOnCD, IsLocal FROM Content"
        Me.SqlSelectCommand1.Connection = Me.SqlConnection1
        '
        'SqlInsertCommand1
        '
        Me.SqlInsertCommand1.CommandText = "INSERT INTO Content(LanguageID, TaskID, CategoryID, Location, Name, Sort,Descrip" & _
            "tion, ContentType, IsConverted, IsOnCD, IsLocal) VALUES (@LanguageID, @TaskID, @Category" & _
            "ID, @Location, @Name, @Sort, @Description, @ContentType, @IsConverted, @IsOnCD, @IsLocal)" & _
            "; SELECT ContentID, LanguageID, TaskID, CategoryID, Location, Name, Description" & _
            ", ContentType, IsConverted, IsOnCD, IsLocal FROM Content WHERE (ContentID = @@I" & _
            "DENTITY)"
        Me.SqlInsertCommand1.Connection = Me.SqlConnection1
        Me.SqlInsertCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@LanguageID", System.Data.SqlDbType.SmallInt, 2, "LanguageID"))
        Me.SqlInsertCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@TaskID", System.Data.SqlDbType.SmallInt, 2, "TaskID"))
        Me.SqlInsertCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@CategoryID", System.Data.SqlDbType.SmallInt, 2, "CategoryID"))
        Me.SqlInsertCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Location", System.Data.SqlDbType.NVarChar, 200, "Location"))
        Me.SqlInsertCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Name", System.Data.SqlDbType.NVarChar, 200, "Name"))
        Me.SqlInsertCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Sort", System.Data.SqlDbType.SmallInt, 2, "Sort"))
        Me.SqlInsertCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Description", System.Data.SqlDbType.NVarChar, 2500, "Description"))
        Me.SqlInsertCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@ContentType", System.Data.SqlDbType.SmallInt, 2, "ContentType"))
        Me.SqlInsertCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@IsConverted", System.Data.SqlDbType.Bit, 1, "IsConverted"))
        Me.SqlInsertCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@IsOnCD", System.Data.SqlDbType.Bit, 1, "IsOnCD"))
        Me.SqlInsertCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@IsLocal", System.Data.SqlDbType.Bit, 1, "IsLocal"))
        '
        'SqlUpdateCommand1
        '
        Me.SqlUpdateCommand1.CommandText = "UPDATE Content SET LanguageID = @LanguageID, TaskID = @TaskID, CategoryID = @Cat" & _
            "egoryID, Location = @Location, Name = @Name, Sort = @Sort, Description = @Descri" & _
            "ption, ContentType = @ContentType, IsConverted = @IsConverted, IsOnCD = @IsOnCD," & _
            " IsLocal = @IsLocal WHERE (ContentID = @Original_ContentID) AND (CategoryID = @O" & _
            "riginal_CategoryID) AND (ContentType = @Original_ContentType) AND (Description =" & _
            " @Original_Description OR @Original_Description IS NULL AND Description IS NULL)" & _
            " AND (IsConverted = @Original_IsConverted OR @Original_IsConverted IS NULL AND I" & _
            "sConverted IS NULL) AND (IsOnCD = @Original_IsOnCD OR @Original_IsOnCD IS NULL " & _
            "AND IsOnCD IS NULL) AND (IsLocal = @Original_IsLocal OR @Original_IsLocal IS NUL" & _
            "L AND IsLocal IS NULL) AND (LanguageID = @Original_LanguageID) AND (Location = @" & _
            "Original_Location) AND (Name = @Original_Name) AND (TaskID = @Original_TaskID); " & _
            "SELECT ContentID, LanguageID, TaskID, CategoryID, Location, Name, Sort, Descript" & _
            "ion, ContentType, IsConverted, IsOnCD, IsLocal FROM Content WHERE (ContentID = @C" & _
            "ontentID)"
        Me.SqlUpdateCommand1.Connection = Me.SqlConnection1
        Me.SqlUpdateCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@LanguageID", System.Data.SqlDbType.SmallInt, 2, "LanguageID"))
        Me.SqlUpdateCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@TaskID", System.Data.SqlDbType.SmallInt, 2, "TaskID"))
        Me.SqlUpdateCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@CategoryID", System.Data.SqlDbType.SmallInt, 2, "CategoryID"))
        Me.SqlUpdateCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Location", System.Data.SqlDbType.NVarChar, 200, "Location"))
        Me.SqlUpdateCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Name", System.Data.SqlDbType.NVarChar, 200, "Name"))
        Me.SqlUpdateCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Sort", System.Data.SqlDbType.SmallInt, 2, "Sort"))
        Me.SqlUpdateCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Description", System.Data.SqlDbType.NVarChar, 2500, "Description"))
        Me.SqlUpdateCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@ContentType", System.Data.SqlDbType.SmallInt, 2, "ContentType"))
        Me.SqlUpdateCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@IsConverted", System.Data.SqlDbType.Bit, 1, "IsConverted"))
        Me.SqlUpdateCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@IsOnCD", System.Data.SqlDbType.Bit, 1, "IsOnCD"))
        Me.SqlUpdateCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@IsLocal", System.Data.SqlDbType.Bit, 1, "IsLocal"))
        Me.SqlUpdateCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Original_ContentID", System.Data.SqlDbType.SmallInt, 2, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "ContentID", System.Data.DataRowVersion.Original, Nothing))
        Me.SqlUpdateCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Original_CategoryID", System.Data.SqlDbType.SmallInt, 2, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "CategoryID", System.Data.DataRowVersion.Original, Nothing))
        Me.SqlUpdateCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Original_ContentType", System.Data.SqlDbType.SmallInt, 2, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "ContentType", System.Data.DataRowVersion.Original, Nothing))
        Me.SqlUpdateCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Original_Description", System.Data.SqlDbType.NVarChar, 2500, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Description", System.Data.DataRowVersion.Original, Nothing))
        Me.SqlUpdateCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Original_IsConverted", System.Data.SqlDbType.Bit, 1, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "IsConverted", System.Data.DataRowVersion.Original, Nothing))
        Me.SqlUpdateCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Original_IsOnCD", System.Data.SqlDbType.Bit, 1, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "IsOnCD", System.Data.DataRowVersion.Original, Nothing))
        Me.SqlUpdateCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Original_IsLocal", System.Data.SqlDbType.Bit, 1, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "IsLocal", System.Data.DataRowVersion.Original, Nothing))
        Me.SqlUpdateCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Original_LanguageID", System.Data.SqlDbType.SmallInt, 2, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "LanguageID", System.Data.DataRowVersion.Original, Nothing))
        Me.SqlUpdateCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Original_Location", System.Data.SqlDbType.NVarChar, 200, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Location", System.Data.DataRowVersion.Original, Nothing))
        Me.SqlUpdateCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Original_Name", System.Data.SqlDbType.NVarChar, 200, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Name", System.Data.DataRowVersion.Original, Nothing))
        Me.SqlUpdateCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Original_TaskID", System.Data.SqlDbType.SmallInt, 2, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TaskID", System.Data.DataRowVersion.Original, Nothing))
        Me.SqlUpdateCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@ContentID", System.Data.SqlDbType.SmallInt, 2, "ContentID"))
        '
        'SqlDeleteCommand1
        '
        Me.SqlDeleteCommand1.CommandText = "DELETE FROM Content WHERE (ContentID = @Original_ContentID) AND (CategoryID = @Or" & _
            "iginal_CategoryID) AND (ContentType = @Original_ContentType) AND (Description =" & _
            " @Original_Description OR @Original_Description IS NULL AND Description IS NULL" & _
            ") AND (IsConverted = @Original_IsConverted OR @Original_IsConverted IS NULL AND " & _
            "IsConverted IS NULL) AND (IsOnCD = @Original_IsOnCD OR @Original_IsOnCD IS NULL " & _
            "AND IsOnCD IS NULL) AND (IsLocal = @Original_IsLocal OR @Original_IsLocal IS NUL" & _
            "L AND IsLocal IS NULL) AND (LanguageID = @Original_LanguageID) AND (Location = @" & _
            "Original_Location) AND (Name = @Original_Name) AND (TaskID = @Original_TaskID)"
        Me.SqlDeleteCommand1.Connection = Me.SqlConnection1
        Me.SqlDeleteCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Original_ContentID", System.Data.SqlDbType.SmallInt, 2, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "ContentID", System.Data.DataRowVersion.Original, Nothing))
        Me.SqlDeleteCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Original_CategoryID", System.Data.SqlDbType.SmallInt, 2, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "CategoryID", System.Data.DataRowVersion.Original, Nothing))
        Me.SqlDeleteCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Original_ContentType", System.Data.SqlDbType.SmallInt, 2, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "ContentType", System.Data.DataRowVersion.Original, Nothing))
        Me.SqlDeleteCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Original_Description", System.Data.SqlDbType.NVarChar, 2500, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Description", System.Data.DataRowVersion.Original, Nothing))
        Me.SqlDeleteCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Original_IsConverted", System.Data.SqlDbType.Bit, 1, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "IsConverted", System.Data.DataRowVersion.Original, Nothing))
        Me.SqlDeleteCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Original_IsOnCD", System.Data.SqlDbType.Bit, 1, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "IsOnCD", System.Data.DataRowVersion.Original, Nothing))
        Me.SqlDeleteCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Original_IsLocal", System.Data.SqlDbType.Bit, 1, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "IsLocal", System.Data.DataRowVersion.Original, Nothing))
        Me.SqlDeleteCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Original_LanguageID", System.Data.SqlDbType.SmallInt, 2, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "LanguageID", System.Data.DataRowVersion.Original, Nothing))
        Me.SqlDeleteCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Original_Location", System.Data.SqlDbType.NVarChar, 200, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Location", System.Data.DataRowVersion.Original, Nothing))
        Me.SqlDeleteCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Original_Name", System.Data.SqlDbType.NVarChar, 200, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "Name", System.Data.DataRowVersion.Original, Nothing))
        Me.SqlDeleteCommand1.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Original_TaskID", System.Data.SqlDbType.SmallInt, 2, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "TaskID", System.Data.DataRowVersion.Original, Nothing))

    End Sub

#End Region


    ''' <summary>
    ''' This path is used by SaveToFile and LoadFromFile unless the filename constructor or the
    ''' FileName setter replaces it.
    ''' </summary>
    Private _fileName As String = "C:\Content.xml"
    Public Property FileName() As String
        Get
            Return _fileName
        End Get
        Set(ByVal value As String)
            _fileName = value
        End Set
    End Property
    ''' <summary>
    ''' Fills a fresh ContentDS from the database. The connection is separate from SqlConnection1,
    ''' and each Fill opens and closes it itself.
    ''' </summary>
    Function LoadFromDB() As ContentDS
        'open the database, fill the content and return the datasets
        Dim thisContentDS As New ContentDS
        Dim thisConnection As New System.Data.SqlClient.SqlConnection("data source=sqlserver.example;initial catalog=ClarityResourceCD;Integrated Security=SSPI")

        'fill everything
        Dim daLanguage As New System.Data.SqlClient.SqlDataAdapter("select * from CodeLanguage", thisConnection)
        ' Categories are read in Sort order, so their rows keep that order in the dataset.
        Dim daCategory As New System.Data.SqlClient.SqlDataAdapter("select * from Category Order By Sort", thisConnection)
        Dim daCategoryDesc As New System.Data.SqlClient.SqlDataAdapter("select * from CategoryDesc", thisConnection)
        Dim daTask As New System.Data.SqlClient.SqlDataAdapter("select * from Task", thisConnection)
        Dim daContent As New System.Data.SqlClient.SqlDataAdapter("select * from Content", thisConnection)
        ' Each Fill names its target table, so the result columns are matched by name to that
        ' table of the typed ContentDS. Under the default MissingSchemaAction, any extra columns
        ' are added rather than rejected.
        daLanguage.Fill(thisContentDS, "CodeLanguage")
        daCategory.Fill(thisContentDS, "Category")
        daCategoryDesc.Fill(thisContentDS, "CategoryDesc")
        daTask.Fill(thisContentDS, "Task")
        ' Nothing here calls AcceptChanges, because Fill already leaves the loaded rows Unchanged.
        ' A later SaveToDB therefore sends only the edits made after loading.
        daContent.Fill(thisContentDS, "Content")
        Return thisContentDS
    End Function

    ''' <summary>
    ''' Only rows whose RowState has changed are sent. Updates and deletes match on every original
    ''' column except Sort, so a row changed in the database since loading affects no rows and
    ''' Update throws DBConcurrencyException.
    ''' </summary>
    Sub SaveToDB(ByVal ContentTable As ContentDS)

        'saves changes to the db (do nothing if no changes)
        m_daContent.Update(ContentTable.Content)
    End Sub

    ''' <summary>
    ''' Works on a copy, so the caller's dataset keeps its rows and pending changes.
    ''' </summary>
    Sub SaveToFile(ByVal thisContentDS As ContentDS)
        'saves changes to the xml file (do nothing if no changes)
        Dim tempContentDS As ContentDS = CType(thisContentDS.Copy(), ContentDS)
        'for efficiency reasons, don't write items not on the cd to the file
        For Each onecontent As ContentDS.ContentRow In tempContentDS.Content.Select()
            ' The loop runs over an array of the rows, so deleting a row, which removes an added
            ' row at once, does not change the collection being looped over.
            If Not onecontent.IsOnCD Then
                onecontent.Delete()
            End If
        Next
        ' AcceptChanges drops the deleted rows from the copy, so the file holds only IsOnCD rows.
        tempContentDS.AcceptChanges()
        ' WriteXml with only a path writes the data without a schema and overwrites any existing
        ' file. AcceptChanges ran just before, so each row appears once with its current values.
        tempContentDS.WriteXml(_fileName)
    End Sub

    ''' <summary>
    ''' Returns a new dataset built from the file. It holds only what SaveToFile wrote, so rows not
    ''' on the CD are absent.
    ''' </summary>
    Function LoadFromFile() As ContentDS
        'loads changes into an existing dataset from the xml file 
        Dim thisContentDS As New ContentDS
        ' The file carries no schema, so its elements are read into the tables and columns that
        ' the typed ContentDS already defines.
        thisContentDS.ReadXml(_fileName)
        Return thisContentDS

    End Function

#Region "Enumerations"

    ''' <summary>
    ''' Every value is set explicitly, so reordering the members does not change any number. Eval
    ''' and Feedback sit apart from the 1 to 10 run at 98 and 99.
    ''' </summary>
    Enum taskType
        WinApp = 1
        WebApp = 2
        MobApp = 3
        PPCApp = 4
        WebSvc = 5
        AddRes = 6
        DatAcc = 7
        VBUpgr = 8
        ThirdParty = 9
        General = 10
        Eval = 98
        Feedback = 99
    End Enum
    ''' <summary>
    ''' The numbers are fixed explicitly, like those of taskType, rather than assigned by member
    ''' order.
    ''' </summary>
    Enum contentType
        file = 1
        link = 2
        solu = 3
        mult = 4
        pdff = 5
        extt = 6
    End Enum
    Enum codeLanguage
        VB = 1
        CS = 2
        JS = 3
        CP = 4
    End Enum

#End Region
#Region "Helper Functions"

    ''' <summary>
    ''' Eval and Feedback have no case, so the function returns Nothing for them.
    ''' </summary>
    Shared Function taskEnumToEnglish(ByVal thisTask As taskType) As String
        'Converts the task enumeration to a english text string.  Should only be used
        'for creating queries as the app codes the display language elsewhere


        Select Case thisTask
            ' Each Case returns straight away, so a value matches one branch only. For example,
            ' taskType.DatAcc (7) gives "Data Access".
            Case taskType.VBUpgr
                Return "Visual Basic Upgrade"
            Case taskType.AddRes
                Return "Additional Resources"
            Case taskType.DatAcc
                Return "Data Access"
            Case taskType.MobApp
                Return "ComponentOne"
            Case taskType.PPCApp
                Return "Mobile Applications"
            Case taskType.WebApp
                Return "Web Applications"
            Case taskType.WebSvc
                Return "Web Services"
            Case taskType.WinApp
                Return "Windows Applications"
            Case taskType.ThirdParty
                Return "Third Party Components"
            Case taskType.General
                Return "General"

        End Select

    End Function

#End Region

End Class
