''' <summary>
''' Keeps one shared configuration dictionary and tells subscribers when it is replaced: the setter
''' assigns through SetIfChanged and raises the private PropertyChanged event only on a real change,
''' which SubscribeToPropertyChanged passes on to callbacks as name and new value.
''' </summary>
Public Module GlobalVariables
    Private Delegate Sub PropertyChangedHandler(propertyName As String, propertyValue As Object)

    Private Event PropertyChanged As PropertyChangedHandler

    Private _Config As Dictionary(Of String, Object) = Nothing

    Public Property Config As Dictionary(Of String, Object)
        Get
            Return _Config
        End Get
        Set(value As Dictionary(Of String, Object))
            ' Dictionaries compare by reference here, so editing the current dictionary in place
            ' raises no event; only assigning a different instance or Nothing does.
            If SetIfChanged(value, _Config) Then
                RaiseEvent PropertyChanged("Config", value)
            End If
        End Set
    End Property

    Friend Function SetIfChanged(Of T)(value As T, ByRef target As T) As Boolean
        If Not Object.Equals(value, target) Then
            target = value
            Return True
        End If

        Return False
    End Function

    Friend Sub SubscribeToPropertyChanged(callback As Action(Of String, Object))
        AddHandler PropertyChanged, Sub(name, value) callback(name, value)
    End Sub
End Module
