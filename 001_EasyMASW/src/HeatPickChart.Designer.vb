Partial Class HeatPickChart
    Inherits System.Windows.Forms.UserControl

    Private WithEvents fc As C1.Win.Chart.FlexChart

End Class
