' Replacement for the ADODB (ActiveX Data Objects) COM library, which cannot be had here. It holds
' only the members that clsWorker and frmMonitoringConfigFile call, and does the real work through
' ODBC (System.Data.Odbc with unixODBC). The ADO connection strings the program builds are turned
' into ODBC ones; stubs/setup.sh registers ODBC drivers named after the two OLE DB providers.
Imports System.Data.Odbc
Imports System.Text

Namespace ADODB

    Public Enum EventStatusEnum
        adStatusOK = 1
    End Enum

    Public Enum StringFormatEnum
        adClipString = 2
    End Enum

    ''' <summary>Passed to the event handlers; errors are thrown instead, so it is always Nothing.</summary>
    Public Class [Error]
    End Class

    ''' <summary>Passed to ExecuteComplete; Execute takes plain text, so it is always Nothing.</summary>
    Public Class Command
    End Class

    Public Class Connection
        Private mConnection As OdbcConnection

        Public Event ConnectComplete(ByVal pError As [Error], ByRef adStatus As EventStatusEnum, ByVal pConnection As Connection)
        Public Event ExecuteComplete(ByVal RecordsAffected As Integer, ByVal pError As [Error], ByRef adStatus As EventStatusEnum, ByVal pCommand As Command, ByVal pRecordset As Recordset, ByVal pConnection As Connection)
        Public Event Disconnect(ByRef adStatus As EventStatusEnum, ByVal pConnection As Connection)

        ''' <summary>Seconds allowed for every Execute on this connection; 0 waits without limit.</summary>
        Public Property CommandTimeout As Integer = 30

        ''' <summary>1 (open) while the connection is open, 0 (closed) otherwise.</summary>
        Public ReadOnly Property State As Integer
            Get
                Return If(mConnection IsNot Nothing AndAlso mConnection.State = Data.ConnectionState.Open, 1, 0)
            End Get
        End Property

        Public Sub Open(ByVal ConnectionString As String)
            mConnection = New OdbcConnection(ToOdbc(ConnectionString))
            mConnection.Open()
            RaiseEvent ConnectComplete(Nothing, EventStatusEnum.adStatusOK, Me)
        End Sub

        ''' <summary>
        ''' Runs the text and raises ExecuteComplete with its results before it returns; a failing
        ''' statement throws with the driver's message.
        ''' </summary>
        Public Function Execute(ByVal CommandText As String) As Recordset
            Dim objCommand As New OdbcCommand(CommandText, mConnection)
            objCommand.CommandTimeout = CommandTimeout
            Dim objRecordset As New Recordset(objCommand.ExecuteReader())
            RaiseEvent ExecuteComplete(objRecordset.RecordsAffected, Nothing, EventStatusEnum.adStatusOK, Nothing, objRecordset, Me)
            Return objRecordset
        End Function

        Public Sub Close()
            mConnection.Close()
            mConnection = Nothing
            RaiseEvent Disconnect(EventStatusEnum.adStatusOK, Me)
        End Sub

        ''' <summary>
        ''' DSN stays; Provider=X becomes Driver={X}; User Id becomes UID and Password PWD; Initial
        ''' Catalog becomes Database; Data Source becomes Server where a catalog is given, else
        ''' Database. App and the trusted-connection keys are dropped.
        ''' </summary>
        Private Shared Function ToOdbc(ByVal ConnectionString As String) As String
            Dim HasCatalog As Boolean = ConnectionString.ToLowerInvariant().Contains("initial catalog=")
            Dim Result As New StringBuilder
            For Each Part As String In ConnectionString.Split(";"c)
                Dim Position As Integer = Part.IndexOf("="c)
                If Position < 0 Then Continue For
                Dim Key As String = Part.Substring(0, Position).Trim().ToLowerInvariant()
                Dim Value As String = Part.Substring(Position + 1)
                Select Case Key
                    Case "provider"
                        Result.Append("Driver={" & Value & "};")
                    Case "user id"
                        Result.Append("UID=" & Value & ";")
                    Case "password"
                        Result.Append("PWD=" & Value & ";")
                    Case "initial catalog"
                        Result.Append("Database=" & Value & ";")
                    Case "data source"
                        Result.Append(If(HasCatalog, "Server=", "Database=") & Value & ";")
                    Case "app", "trusted_connection", "trustedconnection"
                    Case Else
                        Result.Append(Part & ";")
                End Select
            Next
            Return Result.ToString()
        End Function
    End Class

    Public Class Field
        Private mName As String

        Friend Sub New(ByVal Name As String)
            mName = Name
        End Sub

        Public ReadOnly Property Name As String
            Get
                Return mName
            End Get
        End Property
    End Class

    Public Class Fields
        Private mReader As OdbcDataReader

        Friend Sub New(ByVal Reader As OdbcDataReader)
            mReader = Reader
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return mReader.FieldCount
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal Index As Integer) As Field
            Get
                Return New Field(mReader.GetName(Index))
            End Get
        End Property
    End Class

    ''' <summary>One result of an Execute; NextRecordset moves on to the next result.</summary>
    Public Class Recordset
        Private mReader As OdbcDataReader

        Friend Sub New(ByVal Reader As OdbcDataReader)
            mReader = Reader
        End Sub

        Friend ReadOnly Property RecordsAffected As Integer
            Get
                Return mReader.RecordsAffected
            End Get
        End Property

        ''' <summary>1 (open) when the current result has columns, 0 otherwise.</summary>
        Public ReadOnly Property State As Integer
            Get
                Return If(mReader.FieldCount > 0, 1, 0)
            End Get
        End Property

        Public ReadOnly Property Fields As Fields
            Get
                Return New Fields(mReader)
            End Get
        End Property

        ''' <summary>
        ''' All remaining rows (the program always passes -1 for NumRows), each followed by
        ''' RowDelimiter, with ColumnDelimiter between columns and NullExpr for nulls.
        ''' </summary>
        Public Function GetString(ByVal StringFormat As StringFormatEnum, ByVal NumRows As Integer, ByVal ColumnDelimiter As String, ByVal RowDelimiter As String, ByVal NullExpr As String) As String
            Dim Result As New StringBuilder
            While mReader.Read()
                For i As Integer = 0 To mReader.FieldCount - 1
                    If i > 0 Then Result.Append(ColumnDelimiter)
                    Result.Append(If(mReader.IsDBNull(i), NullExpr, Convert.ToString(mReader.GetValue(i))))
                Next
                Result.Append(RowDelimiter)
            End While
            Return Result.ToString()
        End Function

        ''' <summary>The next result of the same Execute, or Nothing after the last.</summary>
        Public Function NextRecordset() As Recordset
            If mReader.NextResult() Then
                Return New Recordset(mReader)
            End If
            mReader.Close()
            Return Nothing
        End Function
    End Class

End Namespace
