Partial Class admin
    Inherits DevExpress.XtraBars.FluentDesignSystem.FluentDesignForm

    Friend WithEvents AccordionControl1 As DevExpress.XtraBars.Navigation.AccordionControl
    Friend WithEvents mprojetos As DevExpress.XtraBars.Navigation.AccordionControlElement
    Friend WithEvents FluentDesignFormControl1 As DevExpress.XtraBars.FluentDesignSystem.FluentDesignFormControl
    Friend WithEvents FluentFormDefaultManager1 As DevExpress.XtraBars.FluentDesignSystem.FluentFormDefaultManager
    Friend WithEvents mfavoritos As DevExpress.XtraBars.Navigation.AccordionControlElement
    Friend WithEvents msair As DevExpress.XtraBars.Navigation.AccordionControlElement
    Friend WithEvents timer1 As Timer
    Friend WithEvents musuarios As DevExpress.XtraBars.Navigation.AccordionControlElement
    Friend WithEvents AccordionControlElement1 As DevExpress.XtraBars.Navigation.AccordionControlElement
    Friend WithEvents mdesenvolvimento As DevExpress.XtraBars.Navigation.AccordionControlElement
    Friend WithEvents mconfiguracoes As DevExpress.XtraBars.Navigation.AccordionControlElement
    Friend WithEvents mconexoes As DevExpress.XtraBars.Navigation.AccordionControlElement
    Friend WithEvents mfontededados As DevExpress.XtraBars.Navigation.AccordionControlElement
    Friend WithEvents mfuncionalidades As DevExpress.XtraBars.Navigation.AccordionControlElement
    Friend WithEvents mexportar As DevExpress.XtraBars.Navigation.AccordionControlElement
    Friend WithEvents matualizar As DevExpress.XtraBars.Navigation.AccordionControlElement
    Friend WithEvents mrestaurar As DevExpress.XtraBars.Navigation.AccordionControlElement
    Friend WithEvents mfiltros As DevExpress.XtraBars.Navigation.AccordionControlElement
    Friend WithEvents mzoom As DevExpress.XtraBars.Navigation.AccordionControlElement
    Friend WithEvents exportarimagem As DevExpress.XtraBars.Navigation.AccordionControlElement
    Friend WithEvents exportarhtml As DevExpress.XtraBars.Navigation.AccordionControlElement
    Friend WithEvents exportarimprimir As DevExpress.XtraBars.Navigation.AccordionControlElement
    Friend WithEvents exportaremail As DevExpress.XtraBars.Navigation.AccordionControlElement
    Friend WithEvents exportarppt As DevExpress.XtraBars.Navigation.AccordionControlElement
    Friend WithEvents exportarpdf As DevExpress.XtraBars.Navigation.AccordionControlElement
    Friend WithEvents exportarretro As DevExpress.XtraBars.Navigation.AccordionControlElement
    Friend WithEvents majuda As DevExpress.XtraBars.Navigation.AccordionControlElement
    Friend WithEvents emailenviar As DevExpress.XtraBars.Navigation.AccordionControlElement
    Friend WithEvents emailconfigurar As DevExpress.XtraBars.Navigation.AccordionControlElement
    Friend WithEvents pdfaba As DevExpress.XtraBars.Navigation.AccordionControlElement
    Friend WithEvents pdftodas As DevExpress.XtraBars.Navigation.AccordionControlElement
    Friend WithEvents AccordionControlSeparator1 As DevExpress.XtraBars.Navigation.AccordionControlSeparator
    Friend WithEvents ajudamanual As DevExpress.XtraBars.Navigation.AccordionControlElement
    Friend WithEvents ajudamanualweb As DevExpress.XtraBars.Navigation.AccordionControlElement
    Friend WithEvents ajudasuporteremoto As DevExpress.XtraBars.Navigation.AccordionControlElement
    Friend WithEvents ajudacentrotreinamento As DevExpress.XtraBars.Navigation.AccordionControlElement
    Friend WithEvents editarabas As DevExpress.XtraBars.Navigation.AccordionControlElement
    Friend WithEvents rodizioabas As DevExpress.XtraBars.Navigation.AccordionControlElement
    Friend WithEvents TextEdit1 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents minfo As DevExpress.XtraBars.Navigation.AccordionControlElement
    Friend WithEvents editardados As DevExpress.XtraBars.Navigation.AccordionControlElement
    Friend WithEvents mdashboard As DevExpress.XtraBars.Navigation.AccordionControlElement
    Friend WithEvents AccordionControlElement2 As DevExpress.XtraBars.Navigation.AccordionControlElement
End Class
