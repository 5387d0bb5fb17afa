Partial Class DSPurchaseOrder
    Partial Class ProductsDataTable

    End Class

End Class
