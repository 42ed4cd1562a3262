''' <summary>
''' Empty class with no members, base type or behavior of its own.
''' </summary>
Class TextBox4
End Class
