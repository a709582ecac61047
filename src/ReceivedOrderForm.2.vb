Partial Class ReceivedOrderForm
    Inherits System.Windows.Forms.Form

End Class
