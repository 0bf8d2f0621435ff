''' <summary>
''' Gives each AxLiveX control an extender array index, so a group of these controls can be treated
''' like a control array. Indexes are kept in a hashtable keyed by control. A control is stored only
''' while its index is not -1. While stored, its double-click, disconnect and login events are
''' forwarded through this provider's own events, passing the sending control. SetArrayIndex is the
''' single path that adds or drops entries and their handlers.
''' </summary>
Public Class LiveXArrayProvider
    Inherits System.ComponentModel.Component
    Implements System.ComponentModel.IExtenderProvider

    Public Event DblClick(ByVal Ctl As AxLIVEXLib.AxLiveX)
    Public Event OnDisconnect(ByVal Ctl As AxLIVEXLib.AxLiveX)
    Public Event OnLoginOK(ByVal Ctl As AxLIVEXLib.AxLiveX)

    ''' <summary>
    ''' Maps each extended control to its IndexInfo; controls without an index are absent rather
    ''' than stored with -1.
    ''' </summary>
    Private m_IndexInfo As New Hashtable

    Public Function CanExtend(ByVal extendee As Object) As Boolean Implements System.ComponentModel.IExtenderProvider.CanExtend
        Return TypeOf extendee Is AxLIVEXLib.AxLiveX
    End Function

    Public Function GetArrayIndex(ByVal client_control As AxLIVEXLib.AxLiveX) As Integer
        ' An unregistered control yields -1, read from a fresh IndexInfo that is never stored.
        Return GetIndexInfo(client_control).ArrayIndex
    End Function

    Public Sub SetArrayIndex(ByVal client_control As AxLIVEXLib.AxLiveX, ByVal array_index As Integer)
        Dim index_info As IndexInfo = GetIndexInfo(client_control)
        index_info.ArrayIndex = array_index
        AddOrRemoveIfNecessary(client_control, index_info)
    End Sub

    Public Sub RemoveArrayIndex(ByVal client_control As AxLIVEXLib.AxLiveX)
        SetArrayIndex(client_control, -1)
    End Sub

    Private Sub Client_DblClick(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim ctl As AxLIVEXLib.AxLiveX = DirectCast(sender, AxLIVEXLib.AxLiveX)
        RaiseEvent DblClick(ctl)
    End Sub

    Private Sub Client_Disconnect(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim ctl As AxLIVEXLib.AxLiveX = DirectCast(sender, AxLIVEXLib.AxLiveX)
        RaiseEvent OnDisconnect(ctl)
    End Sub

    Private Sub Client_OnLoginOK(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim ctl As AxLIVEXLib.AxLiveX = DirectCast(sender, AxLIVEXLib.AxLiveX)
        RaiseEvent OnLoginOK(ctl)
    End Sub

    ''' <summary>
    ''' Returns the stored entry if there is one, otherwise a new default entry that is not added;
    ''' only AddOrRemoveIfNecessary keeps it.
    ''' </summary>
    Private Function GetIndexInfo(ByVal client_control As AxLIVEXLib.AxLiveX) As IndexInfo
        If m_IndexInfo.Contains(client_control) Then
            Return DirectCast(m_IndexInfo(client_control), IndexInfo)
        End If
        Return New IndexInfo(client_control)
    End Function

    Private Sub AddOrRemoveIfNecessary(ByVal client_control As AxLIVEXLib.AxLiveX, ByVal index_info As IndexInfo)
        ' Acts only when membership must change. Index 3 on an unstored control gives False <>
        ' True, so it is added. Index -1 on a stored control gives True <> False, so it is
        ' removed. Setting 5 on a stored control just changes the shared entry in place, so
        ' handlers are never attached twice.
        If index_info.IsDefault() <> Not m_IndexInfo.Contains(client_control) Then
            If index_info.IsDefault() Then
                m_IndexInfo.Remove(client_control)
                RemoveHandler client_control.OnDBClick, AddressOf Client_DblClick
                RemoveHandler client_control.OnDisconnect, AddressOf Client_Disconnect
                RemoveHandler client_control.OnLoginOK, AddressOf Client_OnLoginOK
            Else
                m_IndexInfo.Add(client_control, index_info)
                AddHandler client_control.OnDBClick, AddressOf Client_DblClick
                AddHandler client_control.OnDisconnect, AddressOf Client_Disconnect
                AddHandler client_control.OnLoginOK, AddressOf Client_OnLoginOK
            End If
        End If
    End Sub

    ''' <summary>
    ''' Returns controls in hashtable enumeration order, not sorted by array index.
    ''' </summary>
    Public Function Controls() As Collection
        Dim result As New Collection
        Dim index_info As IndexInfo
        For Each index_info In m_IndexInfo.Values
            result.Add(index_info.ClientControl)
        Next
        Return result
    End Function

    Private Class IndexInfo
        Public ClientControl As AxLIVEXLib.AxLiveX
        Public ArrayIndex As Integer

        Public Sub New(ByVal client_control As AxLIVEXLib.AxLiveX)
            ClientControl = client_control
            ArrayIndex = -1
        End Sub

        ''' <summary>
        ''' -1 means no index; GetArrayIndex reports it for unset controls and RemoveArrayIndex sets
        ''' it.
        ''' </summary>
        Public Function IsDefault() As Boolean
            Return ArrayIndex = -1
        End Function
    End Class
End Class
