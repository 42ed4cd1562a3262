Partial Class TextBox4

End Class
