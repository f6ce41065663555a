' Stand-in for the ORM runtime: the context that opens a database and queries its classes. The
' backend "mssql" is served by a SQLite file through Microsoft.Data.Sqlite.
Imports System.Configuration
Imports System.Globalization
Imports Microsoft.Data.Sqlite
Imports Telerik.OpenAccess.Metadata
Imports Telerik.OpenAccess.RT
Imports Telerik.OpenAccess.SPI.dataobjects

Namespace Telerik.OpenAccess

    Public Class OpenAccessContext
        Implements SPI.IPersistenceManager

        Private ReadOnly connectionString As String
        Private ReadOnly metadata As MetadataSource

        ''' <summary>
        ''' connection is the name of a connection string in the calling program's config file, or
        ''' else the connection string itself.
        ''' </summary>
        Public Sub New(ByVal connection As String, ByVal backendConfiguration As BackendConfiguration, ByVal metadataSource As MetadataSource)
            If backendConfiguration.Backend <> "mssql" Then
                Throw New NotSupportedException("The backend '" & backendConfiguration.Backend & "' is not served; the stand-in serves only 'mssql', from SQLite.")
            End If
            Dim named As ConnectionStringSettings = ConfigurationManager.ConnectionStrings(connection)
            connectionString = If(named Is Nothing, connection, named.ConnectionString)
            metadata = metadataSource
        End Sub

        ''' <summary>
        ''' Every row of T's table as an object; the table is read each time the query is enumerated.
        ''' </summary>
        Public Function GetAll(Of T)() As IQueryable(Of T)
            Return ReadAll(Of T)().AsQueryable()
        End Function

        Private Iterator Function ReadAll(Of T)() As IEnumerable(Of T)
            For Each item As Object In Query(GetType(T), "", Nothing, New Dictionary(Of String, Object)())
                Yield CType(item, T)
            Next
        End Function

        ''' <summary>
        ''' The value of a mapped field of the owner's row as fieldType: the column's value, the
        ''' related object of a reference or the related objects of a list. read holds the objects
        ''' made so far in this read, by class and key, and takes those that this one makes.
        ''' </summary>
        Friend Function ReadField(ByVal field As FieldMapping, ByVal fieldType As Type, ByVal owner As ClassMapping, ByVal row As Dictionary(Of String, Object), ByVal read As Dictionary(Of String, Object)) As Object
            Select Case field.Kind
                Case "reference"
                    Return ReadReference(field, fieldType, row, read)
                Case "list"
                    Return ReadList(field, fieldType.GetGenericArguments()(0), owner, row, read)
                Case Else
                    Return ToFieldType(row(field.Column), fieldType)
            End Select
        End Function

        ''' <summary>
        ''' The object that a reference field names: the object of type whose key is the row's column.
        ''' </summary>
        Private Function ReadReference(ByVal field As FieldMapping, ByVal type As Type, ByVal row As Dictionary(Of String, Object), ByVal read As Dictionary(Of String, Object)) As Object
            Dim value As Object = row(field.Column)
            If value Is DBNull.Value Then Return Nothing
            Dim known As Object = Nothing
            If read.TryGetValue(Identity(type, Convert.ToString(value, CultureInfo.InvariantCulture)), known) Then Return known
            Return Query(type, "WHERE t." & Quote(metadata.Classes(type.FullName).Keys(0).Column) & " = @value", value, read).FirstOrDefault()
        End Function

        ''' <summary>
        ''' The objects of a list field, as a List(Of itemType): those whose column holds the owner's
        ''' key, or, with a link table, those that the link table pairs with the owner's key.
        ''' </summary>
        Private Function ReadList(ByVal field As FieldMapping, ByVal itemType As Type, ByVal owner As ClassMapping, ByVal row As Dictionary(Of String, Object), ByVal read As Dictionary(Of String, Object)) As IList
            Dim where As String
            If field.Link Is Nothing Then
                where = "WHERE t." & Quote(field.Column) & " = @value"
            Else
                where = "JOIN " & Quote(field.Link) & " l ON l." & Quote(field.LinkColumn) & " = t." & Quote(metadata.Classes(itemType.FullName).Keys(0).Column) &
                    " WHERE l." & Quote(field.Column) & " = @value"
            End If
            Dim list As IList = CType(Activator.CreateInstance(GetType(List(Of )).MakeGenericType(itemType)), IList)
            For Each item As Object In Query(itemType, where, row(owner.Keys(0).Column), read)
                list.Add(item)
            Next
            Return list
        End Function

        ''' <summary>
        ''' Reads the rows of the type's table that the clause keeps, with value as @value, and
        ''' gives the object of each.
        ''' </summary>
        Private Function Query(ByVal type As Type, ByVal clause As String, ByVal value As Object, ByVal read As Dictionary(Of String, Object)) As List(Of Object)
            Dim mapping As ClassMapping = metadata.Classes(type.FullName)
            Dim rows As New List(Of Dictionary(Of String, Object))()
            Using connection As New SqliteConnection(connectionString)
                connection.Open()
                Using command As SqliteCommand = connection.CreateCommand()
                    command.CommandText = "SELECT t.* FROM " & Quote(mapping.Table) & " t " & clause
                    If value IsNot Nothing Then command.Parameters.AddWithValue("@value", value)
                    Using reader As SqliteDataReader = command.ExecuteReader()
                        While reader.Read()
                            Dim row As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)
                            For i As Integer = 0 To reader.FieldCount - 1
                                row(reader.GetName(i)) = reader.GetValue(i)
                            Next
                            rows.Add(row)
                        End While
                    End Using
                End Using
            End Using
            Return rows.Select(Function(row) Materialize(type, mapping, row, read)).ToList()
        End Function

        ''' <summary>
        ''' The object of the row: the one that read holds for the row's key (the key columns joined
        ''' by "-"), or else a new one, put in read before its references and lists are read, so a
        ''' cycle ends. A plain class is made with New and gets each mapped field, reference and list.
        ''' An enhanced class is made by its registered prototype from an object id built from the
        ''' key, with a state manager of its own that holds the row.
        ''' </summary>
        Private Function Materialize(ByVal type As Type, ByVal mapping As ClassMapping, ByVal row As Dictionary(Of String, Object), ByVal read As Dictionary(Of String, Object)) As Object
            Dim key As String = String.Join("-", mapping.Keys.Select(Function(k) Convert.ToString(row(k.Column), CultureInfo.InvariantCulture)))
            Dim identityKey As String = Identity(type, key)
            Dim item As Object = Nothing
            If read.TryGetValue(identityKey, item) Then Return item
            If GetType(PersistenceCapable).IsAssignableFrom(type) Then
                Dim registration As PersistentClassesRegistry.Registration = PersistentClassesRegistry.Get(type)
                Dim oid As Object = registration.Prototype.OpenAccessEnhancedNewObjectIdInstance(key)
                Dim manager As New ObjectStateManager(Me, mapping, registration.Fields, row, oid)
                item = registration.Prototype.OpenAccessEnhancedNewInstance(manager, oid)
                read(identityKey) = item
                Return item
            End If
            item = Activator.CreateInstance(type)
            read(identityKey) = item
            For Each pair As KeyValuePair(Of String, FieldMapping) In mapping.Fields
                Dim field As Reflection.FieldInfo = type.GetField(pair.Key, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                field.SetValue(item, ReadField(pair.Value, field.FieldType, mapping, row, read))
            Next
            Return item
        End Function

        ''' <summary>
        ''' The key under which read holds the object of type with the given key.
        ''' </summary>
        Private Shared Function Identity(ByVal type As Type, ByVal key As String) As String
            Return type.FullName & " " & key
        End Function

        ''' <summary>
        ''' A column's value as the field's type: Nothing for NULL, else the value converted to the
        ''' type, or to the type under Nullable.
        ''' </summary>
        Private Shared Function ToFieldType(ByVal value As Object, ByVal type As Type) As Object
            If value Is DBNull.Value Then Return Nothing
            Dim target As Type = If(Nullable.GetUnderlyingType(type), type)
            If target.IsInstanceOfType(value) Then Return value
            Return Convert.ChangeType(value, target, CultureInfo.InvariantCulture)
        End Function

        Private Shared Function Quote(ByVal name As String) As String
            Return """" & name.Replace("""", """""") & """"
        End Function
    End Class

End Namespace
