''' <summary>
''' Selecting a list item by its value as .NET does. Mono's ListControl compares SelectedValue with
''' Equals and does not convert, so a String "9999" or a LibConfig.LocationID never matches the
''' Decimal of a NUMBER column (.NET finds it through the DataView, which converts); an unmatched
''' value leaves SelectedValue Nothing.
''' </summary>
Public Module ComboValue
    Public Sub SelectValue(ByVal list As ListControl, ByVal value As Object)
        list.SelectedValue = value
        If value Is Nothing OrElse list.SelectedValue IsNot Nothing OrElse list.DataSource Is Nothing OrElse list.BindingContext Is Nothing Then Return
        Dim cm = TryCast(list.BindingContext(list.DataSource), CurrencyManager)
        If cm Is Nothing Then Return
        Dim prop = cm.GetItemProperties().Find(list.ValueMember, True)
        If prop Is Nothing Then Return
        Dim text As String = Convert.ToString(value, Globalization.CultureInfo.InvariantCulture)
        For i As Integer = 0 To cm.Count - 1
            If Convert.ToString(prop.GetValue(cm.List(i)), Globalization.CultureInfo.InvariantCulture) = text Then
                list.SelectedIndex = i
                Return
            End If
        Next
    End Sub
End Module
