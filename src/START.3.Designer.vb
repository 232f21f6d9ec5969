Partial Class Start
    Inherits System.Windows.Forms.Form

    Friend WithEvents braledex As System.Windows.Forms.Panel
End Class
