''' <summary>
''' Selecting a list item by its value as .NET does. Mono's ListControl compares SelectedValue with
''' Equals and does not convert, so a String "9999" or a LibConfig.LocationID never matches the
''' Decimal of a NUMBER column (.NET finds it through the DataView, which converts); an unmatched
''' value leaves SelectedValue Nothing. The part's SelectedValue assignments go through here.
''' </summary>
Public Module ComboValue
    Public Sub SelectValue(ByVal list As ListControl, ByVal value As Object)
        ' An enum member selects the item of its number, as .NET converts it.
        If TypeOf value Is [Enum] Then value = Convert.ChangeType(value, [Enum].GetUnderlyingType(value.GetType))
        Dim cm As CurrencyManager = Nothing
        If value IsNot Nothing AndAlso list.DataSource IsNot Nothing AndAlso list.BindingContext IsNot Nothing AndAlso list.ValueMember <> "" Then
            cm = TryCast(list.BindingContext(list.DataSource), CurrencyManager)
        End If
        Dim prop = If(cm Is Nothing, Nothing, cm.GetItemProperties().Find(list.ValueMember, True))
        If prop Is Nothing Then
            list.SelectedValue = value
            Return
        End If
        ' The item is found by its text, and selected only when it is not already: a handler of
        ' the selection that sets the value again then changes nothing.
        Dim text As String = Convert.ToString(value, Globalization.CultureInfo.InvariantCulture)
        For i As Integer = 0 To cm.Count - 1
            If Convert.ToString(prop.GetValue(cm.List(i)), Globalization.CultureInfo.InvariantCulture) = text Then
                If list.SelectedIndex <> i Then list.SelectedIndex = i
                Return
            End If
        Next
        list.SelectedValue = value
    End Sub
End Module
