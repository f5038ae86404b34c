Public Class ReconUnbInc

    Friend Sub GetInput(ByVal UnbInc As Decimal, ByVal TBBudg As Decimal, ByVal EarlyInc As Decimal)
    End Sub

End Class
