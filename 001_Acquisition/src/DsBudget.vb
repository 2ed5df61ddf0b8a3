Partial Class DsBudget
    Partial Class dtCancelDataTable

    End Class

End Class

Partial Class DsBudget
End Class
