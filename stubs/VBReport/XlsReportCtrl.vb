Namespace VBReport.XlsReportCtrl
    Public Enum xlCtrlMode
        xlViewMode
    End Enum
    Public Class XlsReportCtrl
        Inherits UserControl
        Public Property CtrlMode As xlCtrlMode
        Public Property TempPath As String
    End Class
End Namespace
Namespace VBReportCtrl
    Friend Class Placeholder
    End Class
End Namespace
