Partial Class admin
    Inherits DevExpress.XtraBars.FluentDesignSystem.FluentDesignForm

    Friend WithEvents AccordionControlElement4 As DevExpress.XtraBars.Navigation.AccordionControlElement
    Friend WithEvents AccordionControlElement5 As DevExpress.XtraBars.Navigation.AccordionControlElement
    Friend WithEvents AccordionControlElement3 As DevExpress.XtraBars.Navigation.AccordionControlElement
    Friend WithEvents AccordionControlElement6 As DevExpress.XtraBars.Navigation.AccordionControlElement
    Friend WithEvents AccordionControlElement7 As DevExpress.XtraBars.Navigation.AccordionControlElement
    Friend WithEvents AccordionControlElement8 As DevExpress.XtraBars.Navigation.AccordionControlElement
    Friend WithEvents habilitarscroll As DevExpress.XtraBars.Navigation.AccordionControlElement
    Friend WithEvents AccordionControlElement9 As DevExpress.XtraBars.Navigation.AccordionControlElement
    Friend WithEvents mverificarversao As DevExpress.XtraBars.Navigation.AccordionControlElement
    Friend WithEvents AccordionControlElement11 As DevExpress.XtraBars.Navigation.AccordionControlElement
    Friend WithEvents AccordionControlElement12 As DevExpress.XtraBars.Navigation.AccordionControlElement
    Friend WithEvents AccordionControlElement13 As DevExpress.XtraBars.Navigation.AccordionControlElement
    Friend WithEvents AccordionControlElement14 As DevExpress.XtraBars.Navigation.AccordionControlElement
    Friend WithEvents mlog As DevExpress.XtraBars.Navigation.AccordionControlElement
    Friend WithEvents AccordionControlElement16 As DevExpress.XtraBars.Navigation.AccordionControlElement
    Friend WithEvents AccordionControlElement17 As DevExpress.XtraBars.Navigation.AccordionControlElement
    Friend WithEvents AccordionControlElement10 As DevExpress.XtraBars.Navigation.AccordionControlElement
    Friend WithEvents mabrirchamado As DevExpress.XtraBars.Navigation.AccordionControlElement
    Friend WithEvents mnews As DevExpress.XtraBars.Navigation.AccordionControlElement
    Friend WithEvents mfazercópiadoprojeto As DevExpress.XtraBars.Navigation.AccordionControlElement
    Friend WithEvents AccordionControlElement20 As DevExpress.XtraBars.Navigation.AccordionControlElement
    Friend WithEvents AccordionControlElement21 As DevExpress.XtraBars.Navigation.AccordionControlElement
    Friend WithEvents AccordionControlElement22 As DevExpress.XtraBars.Navigation.AccordionControlElement
    Friend WithEvents minstalador As DevExpress.XtraBars.Navigation.AccordionControlElement
    Friend WithEvents visualizarcomomodcliente As DevExpress.XtraBars.Navigation.AccordionControlElement
    Friend WithEvents AccordionControlElement25 As DevExpress.XtraBars.Navigation.AccordionControlElement
    Friend WithEvents editarurl As DevExpress.XtraBars.Navigation.AccordionControlElement
    Friend WithEvents tempoatualizacao As DevExpress.XtraBars.Navigation.AccordionControlElement
    Friend WithEvents mcomponente As DevExpress.XtraBars.Navigation.AccordionControlElement
    Friend WithEvents AccordionControlElement15 As DevExpress.XtraBars.Navigation.AccordionControlElement
    Friend WithEvents AccordionControlElement18 As DevExpress.XtraBars.Navigation.AccordionControlElement
    Friend WithEvents AccordionControlElement19 As DevExpress.XtraBars.Navigation.AccordionControlElement
    Friend WithEvents AccordionControlElement23 As DevExpress.XtraBars.Navigation.AccordionControlElement
    Friend WithEvents AccordionControlElement24 As DevExpress.XtraBars.Navigation.AccordionControlElement
    Friend WithEvents AccordionControlElement26 As DevExpress.XtraBars.Navigation.AccordionControlElement
    Friend WithEvents mfechar As DevExpress.XtraBars.Navigation.AccordionControlElement
End Class
