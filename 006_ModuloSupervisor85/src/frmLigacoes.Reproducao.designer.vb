Partial Class frmLigacoes
    Inherits System.Windows.Forms.Form

    Public WithEvents BtnStopPlay As System.Windows.Forms.Button
    Public WithEvents ComboBoxDynamicRange As System.Windows.Forms.ComboBox
    Public WithEvents ComboBoxDevPlayback As System.Windows.Forms.ComboBox
    Public WithEvents ComboBoxFrequency As System.Windows.Forms.ComboBox
    Public WithEvents ComboBoxChannels As System.Windows.Forms.ComboBox
    Public WithEvents ComboBoxBitsPerSample As System.Windows.Forms.ComboBox
End Class
