Partial Class EventsDataSet

End Class
