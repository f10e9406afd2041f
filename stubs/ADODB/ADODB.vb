' Stands in for ADODB, the COM data-access library through which the program reaches its Access
' (Jet) databases; neither ADODB nor the Jet provider exists on this machine. Only the members the
' program calls are here. The file that the connection string's Data Source names holds the tables
' as an XML DataSet with its schema (System.Data): Connection.Open reads it, and Update, Delete and
' Execute write the table they changed back into it. The statements understood are
' "SELECT * FROM t" and "DELETE [*] FROM t"; an unknown statement, table or column fails with ADO's
' message, as a COMException.
Option Strict On
Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Text.RegularExpressions

Namespace ADODB

    Public Enum CursorLocationEnum
        adUseClient = 3
    End Enum

    Public Enum CursorTypeEnum
        adOpenDynamic = 2
    End Enum

    Public Enum LockTypeEnum
        adLockOptimistic = 3
    End Enum

    Public Enum AffectEnum
        adAffectCurrent = 1
    End Enum

    Public Class Connection
        Public Property ConnectionString As String = ""
        Private sFile As String
        Private oData As DataSet
        ' The program's serial worker and its forms reach the same file at once.
        Private Shared ReadOnly oGate As New Object()

        Public Sub Open()
            Dim m As Match = Regex.Match(ConnectionString, "(?:^|;)\s*Data Source\s*=\s*([^;]*)", RegexOptions.IgnoreCase)
            If Not m.Success Then Throw Failure("Data source name not found and no default driver specified", &H80004005)
            sFile = m.Groups(1).Value.Trim()
            If Not File.Exists(sFile) Then Throw Failure("Could not find file '" & sFile & "'.", &H80004005)
            Dim ds As New DataSet()
            Try
                SyncLock oGate
                    ds.ReadXml(sFile, XmlReadMode.ReadSchema)
                End SyncLock
            Catch ex As System.Xml.XmlException
                Throw Failure("Unrecognized database format '" & sFile & "'.", &H80004005)
            End Try
            oData = ds
        End Sub

        Public Sub Close()
            oData = Nothing
        End Sub

        Public Sub Execute(ByVal CommandText As String)
            Dim t As DataTable = Table(CommandText, "DELETE\s+(?:\*\s+)?FROM")
            t.Clear()
            Save(t)
        End Sub

        ''' <summary>The table that a statement of the given form names.</summary>
        Friend Function Table(ByVal sStatement As String, ByVal sVerb As String) As DataTable
            If oData Is Nothing Then Throw Failure("Operation is not allowed when the object is closed.", &H800A0E78)
            Dim m As Match = Regex.Match(sStatement, "^\s*" & sVerb & "\s+(?:\[([^\]]+)\]|(\w+))\s*;?\s*$", RegexOptions.IgnoreCase)
            If Not m.Success Then Throw Failure("Invalid SQL statement; expected 'DELETE', 'INSERT', 'PROCEDURE', 'SELECT', or 'UPDATE'.", &H80040E14)
            Dim sName As String = m.Groups(1).Value & m.Groups(2).Value
            If Not oData.Tables.Contains(sName) Then Throw Failure("The Microsoft Jet database engine cannot find the input table or query '" & sName & "'.  Make sure it exists and that its name is spelled correctly.", &H80040E37)
            Return oData.Tables(sName)
        End Function

        ''' <summary>Writes one table back into the file as it now stands, leaving the file's other tables as they are.</summary>
        Friend Sub Save(ByVal t As DataTable)
            t.AcceptChanges()
            SyncLock oGate
                Dim ds As New DataSet()
                ds.ReadXml(sFile, XmlReadMode.ReadSchema)
                ds.Tables(t.TableName).Clear()
                ds.Tables(t.TableName).Merge(t)
                ds.WriteXml(sFile, XmlWriteMode.WriteSchema)
            End SyncLock
        End Sub

        Friend Shared Function Failure(ByVal sMessage As String, ByVal iHResult As Integer) As COMException
            Return New COMException(sMessage, iHResult)
        End Function
    End Class

    ''' <summary>A client-side cursor over one table: the rows as they were at Open.</summary>
    Public Class Recordset
        Public Property CursorLocation As CursorLocationEnum
        Private oConnection As Connection
        Friend oTable As DataTable
        Private lRows As List(Of DataRow)
        Private iPos As Integer
        Private bDeleted As Boolean
        Private oNewRow As DataRow

        Public Sub Open(ByVal Source As String, ByVal ActiveConnection As Connection, ByVal CursorType As CursorTypeEnum, ByVal LockType As LockTypeEnum, Optional ByVal Options As Integer = -1)
            oTable = ActiveConnection.Table(Source, "SELECT\s+\*\s+FROM")
            oConnection = ActiveConnection
            lRows = New List(Of DataRow)(oTable.Select())
            iPos = 0
            bDeleted = False
            oNewRow = Nothing
        End Sub

        Public ReadOnly Property RecordCount As Integer
            Get
                Return lRows.Count
            End Get
        End Property

        Public ReadOnly Property Fields As Fields
            Get
                Return New Fields(Me)
            End Get
        End Property

        Public Sub MoveFirst()
            iPos = 0
            bDeleted = False
        End Sub

        Public Sub MoveNext()
            If iPos >= lRows.Count Then Throw NoCurrentRecord()
            ' After Delete the next record has already moved into the current position.
            If Not bDeleted Then iPos += 1
            bDeleted = False
        End Sub

        Public Sub AddNew()
            oNewRow = oTable.NewRow()
        End Sub

        ''' <summary>Adds the row begun by AddNew, if any, and writes the file.</summary>
        Public Sub Update()
            If oNewRow IsNot Nothing Then
                oTable.Rows.Add(oNewRow)
                lRows.Add(oNewRow)
                iPos = lRows.Count - 1
                oNewRow = Nothing
            End If
            oConnection.Save(oTable)
        End Sub

        Public Sub Delete(ByVal AffectRecords As AffectEnum)
            CurrentRow().Delete()
            lRows.RemoveAt(iPos)
            bDeleted = True
            oConnection.Save(oTable)
        End Sub

        Public Sub Close()
            oTable = Nothing
            oConnection = Nothing
        End Sub

        Friend Function CurrentRow() As DataRow
            If oNewRow IsNot Nothing Then Return oNewRow
            If bDeleted OrElse iPos >= lRows.Count Then Throw NoCurrentRecord()
            Return lRows(iPos)
        End Function

        Private Shared Function NoCurrentRecord() As COMException
            Return Connection.Failure("Either BOF or EOF is True, or the current record has been deleted. Requested operation requires a current record.", &H800A0BCD)
        End Function
    End Class

    Public Class Fields
        Private ReadOnly oRecordset As Recordset

        Friend Sub New(ByVal rs As Recordset)
            oRecordset = rs
        End Sub

        Default Public ReadOnly Property Item(ByVal Index As String) As Field
            Get
                If oRecordset.oTable Is Nothing Then Throw Connection.Failure("Operation is not allowed when the object is closed.", &H800A0E78)
                If Not oRecordset.oTable.Columns.Contains(Index) Then Throw Connection.Failure("Item cannot be found in the collection corresponding to the requested name or ordinal.", &H800A0CC1)
                Return New Field(oRecordset, oRecordset.oTable.Columns(Index).ColumnName)
            End Get
        End Property
    End Class

    Public Class Field
        Private ReadOnly oRecordset As Recordset
        Private ReadOnly sName As String

        Friend Sub New(ByVal rs As Recordset, ByVal name As String)
            oRecordset = rs
            sName = name
        End Sub

        ''' <summary>The current record's value; DBNull where the record holds none.</summary>
        Public Property Value As Object
            Get
                Return oRecordset.CurrentRow()(sName)
            End Get
            Set(ByVal v As Object)
                oRecordset.CurrentRow()(sName) = If(v, DBNull.Value)
            End Set
        End Property
    End Class

End Namespace
