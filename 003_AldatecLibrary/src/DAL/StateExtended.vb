' Finds a state's ID from its name or code and finds the state flagged DefaultSelect=1, building
' on the State class's shared queries.
Imports Aldatec.Library.DAL
Imports Aldatec.Library.Errors
Imports Aldatec.Library.BAL
Imports Microsoft.ApplicationBlocks.Data

Namespace DAL
Public Class StateExtended


    Public Shared ReadOnly Property DefaultState() As State
        Get
            Try
                ' An ID of 0 or less means no flagged row, so no second query runs; any exception
                ' is swallowed and also yields Nothing.
                Dim StateID As Integer = getDefaultStateID()
                If StateID > 0 Then
                    Return State.SelectState(StateID)
                Else
                    Return Nothing
                End If
            Catch ex As Exception

            End Try
            Return Nothing
        End Get
    End Property

    Public Shared Function GetStateID(ByVal state As String) As Integer
        Try
            Dim result = DAL.State.SelectAllAsListState()
            If Not result Is Nothing Then
                For Each StateRecord As DAL.State In result
                    ' Compares lowercased, trimmed text with each row's name, then its code; the
                    ' first row in list order wins, so "ca " matches code "CA". No match, a
                    ' Nothing list or an exception all return 0.
                    If StateRecord.StateName.ToLower.Trim = state.ToLower.Trim Then
                        Return StateRecord.StateID
                    ElseIf StateRecord.StateCode.ToLower.Trim = state.ToLower.Trim Then
                        Return StateRecord.StateID
                    End If
                Next
            End If
        Catch ex As Exception
            LogError.Write(ex.Message & vbCrLf & ex.StackTrace)
        End Try
        Return 0
    End Function

    Public Shared Function getDefaultStateID() As Integer
        ' This runs without a Try, so errors reach the caller; if several rows are flagged, the
        ' server decides which one comes first.
        Dim dtsResults As DataSet = SqlHelper.ExecuteDataset(Utils.ConnectionString, CommandType.Text, "select StateID from [State] where DefaultSelect=1", Nothing)
        If dtsResults.Tables(0).Rows.Count > 0 Then
            Return dtsResults.Tables(0).Rows(0)("StateID")
        Else
            Return 0
        End If
    End Function

End Class
End Namespace
