Partial Class HoEtuHen
    Inherits System.Windows.Forms.Form

End Class
