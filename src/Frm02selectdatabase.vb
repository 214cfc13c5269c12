''' <summary>
''' Declares a class with no members, so it adds no behavior.
''' </summary>
Class Frm02selectdatabase
End Class
