Namespace My

    Partial Friend Class Resources

        ''' <summary>
        ''' The images of QuaviNo's My.Resources (010), that the forms linked from 008 read as
        ''' My.Resources.Resources.X; the .resx is embedded as QuaviNo.Resources.
        ''' </summary>
        Friend Class Resources

            ''' <summary>
            ''' Created once, when the class is first used. The base name QuaviNo.Resources must
            ''' match the .resx embedded in the assembly that holds this class, or every property
            ''' below throws MissingManifestResourceException on its first lookup.
            ''' </summary>
            Private Shared ReadOnly rm As New Global.System.Resources.ResourceManager("QuaviNo.Resources", GetType(Resources).Assembly)

            ''' <summary>
            ''' Each property looks its bitmap up by string key through rm, with the current UI
            ''' culture, since GetObject is called without a culture argument. A key absent from the
            ''' .resx gives Nothing.
            ''' </summary>
            Friend Shared ReadOnly Property Grid_collapse() As System.Drawing.Bitmap
                Get
                    ' CType of Nothing gives Nothing, while a resource of another type stored
                    ' under this key would throw InvalidCastException here.
                    Return CType(rm.GetObject("Grid_collapse"), System.Drawing.Bitmap)
                End Get
            End Property

            Friend Shared ReadOnly Property Grid_expand() As System.Drawing.Bitmap
                Get
                    Return CType(rm.GetObject("Grid_expand"), System.Drawing.Bitmap)
                End Get
            End Property

            Friend Shared ReadOnly Property Grid_swap() As System.Drawing.Bitmap
                Get
                    Return CType(rm.GetObject("Grid_swap"), System.Drawing.Bitmap)
                End Get
            End Property

            ''' <summary>
            ''' The key is the property name exactly, double underscore included. Renaming one
            ''' without the other makes the getter return Nothing.
            ''' </summary>
            Friend Shared ReadOnly Property Logo__peqjpg() As System.Drawing.Bitmap
                Get
                    Return CType(rm.GetObject("Logo__peqjpg"), System.Drawing.Bitmap)
                End Get
            End Property

            Friend Shared ReadOnly Property Printer() As System.Drawing.Bitmap
                Get
                    Return CType(rm.GetObject("Printer"), System.Drawing.Bitmap)
                End Get
            End Property

            Friend Shared ReadOnly Property SortByFact_col() As System.Drawing.Bitmap
                Get
                    Return CType(rm.GetObject("SortByFact_col"), System.Drawing.Bitmap)
                End Get
            End Property

            Friend Shared ReadOnly Property SortByFact_row() As System.Drawing.Bitmap
                Get
                    Return CType(rm.GetObject("SortByFact_row"), System.Drawing.Bitmap)
                End Get
            End Property

            ''' <summary>
            ''' A VB identifier cannot start with a digit, so this property carries a leading
            ''' underscore that its key does not.
            ''' </summary>
            Friend Shared ReadOnly Property _3dstackedarea_16x16() As System.Drawing.Bitmap
                Get
                    Return CType(rm.GetObject("3dstackedarea_16x16"), System.Drawing.Bitmap)
                End Get
            End Property

            Friend Shared ReadOnly Property apagar() As System.Drawing.Bitmap
                Get
                    ' rm.IgnoreCase is left False, so the key's case must match the .resx entry. A
                    ' resource named Apagar would not be found, and this getter would return
                    ' Nothing.
                    Return CType(rm.GetObject("apagar"), System.Drawing.Bitmap)
                End Get
            End Property

            Friend Shared ReadOnly Property auto_analise_2() As System.Drawing.Bitmap
                Get
                    Return CType(rm.GetObject("auto_analise_2"), System.Drawing.Bitmap)
                End Get
            End Property

            Friend Shared ReadOnly Property correlacionar() As System.Drawing.Bitmap
                Get
                    Return CType(rm.GetObject("correlacionar"), System.Drawing.Bitmap)
                End Get
            End Property

            Friend Shared ReadOnly Property executar() As System.Drawing.Bitmap
                Get
                    Return CType(rm.GetObject("executar"), System.Drawing.Bitmap)
                End Get
            End Property

            Friend Shared ReadOnly Property exportar() As System.Drawing.Bitmap
                Get
                    Return CType(rm.GetObject("exportar"), System.Drawing.Bitmap)
                End Get
            End Property

            Friend Shared ReadOnly Property exportar_excel() As System.Drawing.Bitmap
                Get
                    Return CType(rm.GetObject("exportar_excel"), System.Drawing.Bitmap)
                End Get
            End Property

            Friend Shared ReadOnly Property exportar_html() As System.Drawing.Bitmap
                Get
                    Return CType(rm.GetObject("exportar_html"), System.Drawing.Bitmap)
                End Get
            End Property

            Friend Shared ReadOnly Property exportar_word() As System.Drawing.Bitmap
                Get
                    Return CType(rm.GetObject("exportar_word"), System.Drawing.Bitmap)
                End Get
            End Property

            Friend Shared ReadOnly Property favoritos_2() As System.Drawing.Bitmap
                Get
                    Return CType(rm.GetObject("favoritos_2"), System.Drawing.Bitmap)
                End Get
            End Property

            Friend Shared ReadOnly Property filtro() As System.Drawing.Bitmap
                Get
                    Return CType(rm.GetObject("filtro"), System.Drawing.Bitmap)
                End Get
            End Property

            Friend Shared ReadOnly Property grid() As System.Drawing.Bitmap
                Get
                    Return CType(rm.GetObject("grid"), System.Drawing.Bitmap)
                End Get
            End Property

            Friend Shared ReadOnly Property informacao() As System.Drawing.Bitmap
                Get
                    Return CType(rm.GetObject("informacao"), System.Drawing.Bitmap)
                End Get
            End Property

            Friend Shared ReadOnly Property reg_salvar() As System.Drawing.Bitmap
                Get
                    Return CType(rm.GetObject("reg_salvar"), System.Drawing.Bitmap)
                End Get
            End Property

            Friend Shared ReadOnly Property sair1() As System.Drawing.Bitmap
                Get
                    Return CType(rm.GetObject("sair1"), System.Drawing.Bitmap)
                End Get
            End Property

            ''' <summary>
            ''' Adding an image means adding its entry to the embedded .resx and a property like
            ''' these whose string key matches it. The property name itself plays no part in the
            ''' lookup.
            ''' </summary>
            Friend Shared ReadOnly Property video1() As System.Drawing.Bitmap
                Get
                    Return CType(rm.GetObject("video1"), System.Drawing.Bitmap)
                End Get
            End Property

        End Class
    End Class
End Namespace
