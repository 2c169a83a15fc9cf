Partial Class FrmVehicles
    Inherits System.Windows.Forms.Form

    Public WithEvents Chk_reverse As System.Windows.Forms.CheckBox
    Public WithEvents ComboPathUnits As System.Windows.Forms.ComboBox
    Public WithEvents ComboSpeed As System.Windows.Forms.ComboBox
    Public WithEvents txt_Speed As System.Windows.Forms.TextBox
    Public WithEvents chk_plotEnvelope As System.Windows.Forms.CheckBox
    Public WithEvents chk_onlyFirstandLast As System.Windows.Forms.CheckBox
    Public WithEvents chk_plotSweep As System.Windows.Forms.CheckBox
    Public WithEvents chk_PlotVehicle As System.Windows.Forms.CheckBox
    Public WithEvents txt_plotSpacing As System.Windows.Forms.TextBox
    Public WithEvents Label5 As System.Windows.Forms.Label
End Class
