Partial Class MainForm
    Inherits System.Windows.Forms.Form

    Friend WithEvents ReportRibbonTab As C1.Win.C1Ribbon.RibbonTab
    Friend WithEvents MapDRibbonButton As C1.Win.C1Ribbon.RibbonButton
    Friend WithEvents PrintSpread_Sheet1 As FarPoint.Win.Spread.SheetView
End Class
