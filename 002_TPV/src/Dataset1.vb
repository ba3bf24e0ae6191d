Partial Class Dataset1

    Partial Class TicketsPendientesDataTable

    End Class

End Class
