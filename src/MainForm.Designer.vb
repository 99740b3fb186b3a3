Partial Class MainForm
    Inherits System.Windows.Forms.Form

    Public WithEvents LabelAudioBitrate As System.Windows.Forms.Label
    Public WithEvents LabelAudioCodec As System.Windows.Forms.Label
    Public WithEvents LabelAudio As System.Windows.Forms.Label
    Public WithEvents PanelAudio As System.Windows.Forms.Panel
    Public WithEvents TextBoxInputFolder As System.Windows.Forms.TextBox
    Public WithEvents ComboBoxAspect As System.Windows.Forms.ComboBox
    Public WithEvents ComboBoxExtension As System.Windows.Forms.ComboBox
    Public WithEvents CheckBoxDeInterlace As System.Windows.Forms.CheckBox
    Public WithEvents CheckBoxSameQuality As System.Windows.Forms.CheckBox
    Public WithEvents ComboBoxSize As System.Windows.Forms.ComboBox
    Public WithEvents ComboBoxFrameRate As System.Windows.Forms.ComboBox
    Public WithEvents ComboBoxBitrate As System.Windows.Forms.ComboBox
    Public WithEvents ComboBoxCodec As System.Windows.Forms.ComboBox
    Public WithEvents LabelAspect As System.Windows.Forms.Label
    Public WithEvents LabelExtension As System.Windows.Forms.Label
    Public WithEvents LabelSize As System.Windows.Forms.Label
    Public WithEvents LabelFrameRate As System.Windows.Forms.Label
    Public WithEvents LabelBitrate As System.Windows.Forms.Label
    Public WithEvents LabelCodec As System.Windows.Forms.Label
    Public WithEvents LabelVideo As System.Windows.Forms.Label
    Public WithEvents PanelVideo As System.Windows.Forms.Panel
    Public WithEvents LabelInput As System.Windows.Forms.Label
    Public WithEvents LabelInputVideo As System.Windows.Forms.Label
    Public WithEvents PanelInput As System.Windows.Forms.Panel
    Public WithEvents LabelOutput As System.Windows.Forms.Label
    Public WithEvents LabelOutputFolder As System.Windows.Forms.Label
    Public WithEvents PanelOutput As System.Windows.Forms.Panel
    Public WithEvents ButtonCancel As System.Windows.Forms.Button
    Public WithEvents ButtonConvert As System.Windows.Forms.Button
    Public WithEvents ComboBoxDefinedFormat As System.Windows.Forms.ComboBox
    Public WithEvents LabelConvert As System.Windows.Forms.Label
    Public WithEvents PanelConvert As System.Windows.Forms.Panel
End Class
