' Stand-in for DevExpress (not served here): a plain store for the designer-only option and appearance groups
' (Appearance*, Options*, ...). Each member read that was never set gives a nested store; a set keeps the value.
Namespace DevExpress
    Public Class DxBag
        Inherits System.Dynamic.DynamicObject
        Private ReadOnly _values As New Dictionary(Of String, Object)

        Public Overrides Function TryGetMember(binder As System.Dynamic.GetMemberBinder, ByRef result As Object) As Boolean
            If Not _values.TryGetValue(binder.Name, result) Then result = New DxBag() : _values(binder.Name) = result
            Return True
        End Function

        Public Overrides Function TrySetMember(binder As System.Dynamic.SetMemberBinder, value As Object) As Boolean
            _values(binder.Name) = value
            Return True
        End Function

        Public Overrides Function TryInvokeMember(binder As System.Dynamic.InvokeMemberBinder, args() As Object, ByRef result As Object) As Boolean
            result = Nothing
            If args.Length = 0 AndAlso Not _values.TryGetValue(binder.Name, result) Then result = New DxBag() : _values(binder.Name) = result
            Return True
        End Function
    End Class
End Namespace
