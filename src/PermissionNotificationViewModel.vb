' Holds the editable access and notification settings for one entity, identified by an integer,
' for data binding. The Read, ReadWrite and Notify setters keep the rule that write access implies
' read access. They raise PropertyChanged with no name, so every binding refreshes, and then call
' the subclass's Changed hook. SetPermission loads a stored value without either side effect, and
' GetPermission turns the two flags back into the enum.
Imports System.ComponentModel
Imports System.Runtime.CompilerServices

Public MustInherit Class PermissionNotificationViewModel
    Implements INotifyPropertyChanged

    Public MustOverride Sub Update()
    Public MustOverride Sub Changed()

    Public Property ID As Integer
    Public Sub New(ID As Integer)
        Me.ID = ID
    End Sub

    ''' <summary>
    ''' Writes the backing fields directly, so loading a value raises no PropertyChanged and calls
    ''' no Changed. Read_Write sets both flags to keep the rule that write access implies read
    ''' access. Any other value, including None, leaves both False.
    ''' </summary>
    Public Sub SetPermission(perm As Permissions.Permission)
        _readWrite = False
        _readOnly = False
        Select Case perm
            Case Permissions.Permission.Read_Write
                _readWrite = True
                _readOnly = True
            Case Permissions.Permission.Read
                _readOnly = True
        End Select
    End Sub
    ''' <summary>
    ''' ReadWrite is tested first because the setters and SetPermission always set Read along with
    ''' it, so both flags together give Read_Write, not Read.
    ''' </summary>
    Public Function GetPermission() As Permissions.Permission
        If ReadWrite Then
            Return Permissions.Permission.Read_Write
        ElseIf Read Then
            Return Permissions.Permission.Read
        Else
            Return Permissions.Permission.None
        End If
    End Function

    Private _name As String
    Private _info As String
    Private _permissionsEditable As Boolean = True
    Private _notificationsEditable As Boolean = True
    Private _readWrite As Boolean
    Private _readOnly As Boolean
    Private _notify As Boolean

    Public Property Name As String
        Get
            Return _name
        End Get
        Set(value As String)
            _name = value
            ' A Nothing name tells bindings that all properties of the object changed, not just
            ' this one.
            NotifyPropertyChanged(Nothing)
        End Set
    End Property

    Public Property Info As String
        Get
            Return _info
        End Get
        Set(value As String)
            _info = value
            NotifyPropertyChanged(Nothing)
        End Set
    End Property

    Public Property PermissionsEditable As Boolean
        Get
            Return _permissionsEditable
        End Get
        Set(value As Boolean)
            _permissionsEditable = value
            NotifyPropertyChanged(Nothing)
        End Set
    End Property
    Public Property NotificationsEditable As Boolean
        Get
            Return _notificationsEditable
        End Get
        Set(value As Boolean)
            _notificationsEditable = value
            NotifyPropertyChanged(Nothing)
        End Set
    End Property

    Public Property ReadWrite As Boolean
        Get
            Return _readWrite
        End Get
        Set(value As Boolean)
            _readWrite = value
            ' Goes through the Read setter, so enabling write access raises Changed twice, once
            ' from Read and once here. The recursion stops because Read only touches ReadWrite
            ' when it becomes False.
            If _readWrite Then Read = True
            NotifyPropertyChanged(Nothing)
            Changed()
        End Set
    End Property

    Public Property Read As Boolean
        Get
            Return _readOnly
        End Get
        Set(value As Boolean)
            _readOnly = value
            ' Clearing read access also clears write access. ReadWrite's setter then leaves Read
            ' alone, since it only acts when set to True.
            If Not _readOnly Then ReadWrite = False
            NotifyPropertyChanged(Nothing)
            Changed()
        End Set
    End Property

    Public Property Notify As Boolean
        Get
            Return _notify
        End Get
        Set(value As Boolean)
            _notify = value
            NotifyPropertyChanged(Nothing)
            Changed()
        End Set
    End Property

    Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged

    Protected Sub NotifyPropertyChanged(<CallerMemberName> Optional propertyName As String = Nothing)
        RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
    End Sub
End Class
