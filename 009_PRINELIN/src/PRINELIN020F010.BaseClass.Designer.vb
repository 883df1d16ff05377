Partial Class PRINELIN020F010
    Inherits PRINELIN000F010

End Class
