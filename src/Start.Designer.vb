<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Start
    Inherits System.Windows.Forms.Form

    'Форма переопределяет метод Dispose для очистки списка компонентов.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Является обязательной для конструктора форм Windows Forms
    Private components As System.ComponentModel.IContainer

    Friend WithEvents panelDEMO As System.Windows.Forms.Panel
    Friend WithEvents panelSTARTING As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents appStart As System.Windows.Forms.Timer
    Friend WithEvents panelLIST As System.Windows.Forms.Panel
    Friend WithEvents panelTRACKS_VIEWER As System.Windows.Forms.Panel
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents tracksViewerContent As System.Windows.Forms.TextBox
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents panelDASHBOARD As System.Windows.Forms.Panel
    Friend WithEvents grandTotalsLabelOnDashboard As System.Windows.Forms.Label
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents grandTotalsRefresher As System.Windows.Forms.Timer
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents panelDELETE As System.Windows.Forms.Panel
    Friend WithEvents deleteNowStarter As System.Windows.Forms.Timer
    Friend WithEvents deletedBytesCounter As System.Windows.Forms.Label
    Friend WithEvents panelDELETEFinished As System.Windows.Forms.Panel
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents totalWasDeletedCounter As System.Windows.Forms.Label
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents Button8 As System.Windows.Forms.Button
    Friend WithEvents Button9 As System.Windows.Forms.Button
    Friend WithEvents cleanedArea As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents errorsTextBox As System.Windows.Forms.TextBox
    Friend WithEvents errorsLabel As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents recalcLink As System.Windows.Forms.LinkLabel
    Friend WithEvents preCalcWait As System.Windows.Forms.PictureBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cleanedIcon As System.Windows.Forms.PictureBox
    Friend WithEvents AllDonePicture As System.Windows.Forms.PictureBox
    Friend WithEvents preCalculationStarter As System.Windows.Forms.Timer
    Friend WithEvents brandingImage As System.Windows.Forms.PictureBox
    Friend WithEvents updateAvailableLabel As System.Windows.Forms.LinkLabel
    Friend WithEvents brandImage As System.Windows.Forms.PictureBox
    Friend WithEvents pluginPanels As System.Windows.Forms.Panel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents pluginIcons As System.Windows.Forms.Panel
    Friend WithEvents braledex As System.Windows.Forms.Panel
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents cleanedProgram As System.Windows.Forms.Label
    Friend WithEvents panelPromo As System.Windows.Forms.Panel
    Friend WithEvents promoImageBox As System.Windows.Forms.PictureBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents panelACHIVEMENT As System.Windows.Forms.Panel
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Button10 As System.Windows.Forms.Button
    Friend WithEvents tracksCalcWait As System.Windows.Forms.PictureBox
    Friend WithEvents quoteOfTheDay As System.Windows.Forms.Label
    Friend WithEvents gentlyStopper As System.Windows.Forms.Timer
    Friend WithEvents panelSETTINGS As System.Windows.Forms.Panel
    Friend WithEvents Button11 As System.Windows.Forms.Button
    Friend WithEvents Button12 As System.Windows.Forms.Button
    Friend WithEvents quoteOfTheDay2 As System.Windows.Forms.Label
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents CheckBox3 As System.Windows.Forms.CheckBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents LinkLabelUpdate As System.Windows.Forms.LinkLabel
    Friend WithEvents CheckBox5 As System.Windows.Forms.CheckBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents CheckBox6 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox7 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox8 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox10 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox9 As System.Windows.Forms.CheckBox
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents TrackBar1 As System.Windows.Forms.TrackBar
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents showDeleayedFileInCleanup As System.Windows.Forms.Timer
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents TrackBar2 As System.Windows.Forms.TrackBar
    Friend WithEvents PictureBox4 As System.Windows.Forms.PictureBox
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents quoteOfTheDayChanger As System.Windows.Forms.Timer
    Friend WithEvents CheckBox11 As System.Windows.Forms.CheckBox
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents TrackBar3 As System.Windows.Forms.TrackBar
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents cookieManager As System.Windows.Forms.TextBox
    Friend WithEvents CheckBox12 As System.Windows.Forms.CheckBox
    Friend WithEvents progressDataHIDDEN As System.Windows.Forms.Label
    Friend WithEvents deleteTotalsRefresher As System.Windows.Forms.Timer
    Friend WithEvents LinkLabel2 As System.Windows.Forms.LinkLabel
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Button13 As System.Windows.Forms.Button
    Friend WithEvents sdeleteDialog As System.Windows.Forms.OpenFileDialog
    Friend WithEvents Button14 As System.Windows.Forms.Button
    Friend WithEvents LinkLabel3 As System.Windows.Forms.LinkLabel
    Friend WithEvents TrackBar4 As System.Windows.Forms.TrackBar
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents tabBoxLeft As System.Windows.Forms.Panel
    Friend WithEvents myTab1 As System.Windows.Forms.Panel
    Friend WithEvents myTab2 As System.Windows.Forms.Panel
    Friend WithEvents myTab3 As System.Windows.Forms.Panel
    Friend WithEvents myTab4 As System.Windows.Forms.Panel
    Friend WithEvents myTab5 As System.Windows.Forms.Panel
    Friend WithEvents Button15 As System.Windows.Forms.Button
    Friend WithEvents CheckBox4 As System.Windows.Forms.CheckBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents myTab6 As System.Windows.Forms.Panel
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents detectedListBoxHELPER As System.Windows.Forms.ListBox
    Friend WithEvents detectedListBox As System.Windows.Forms.CheckedListBox
    Friend WithEvents PictureBox5 As System.Windows.Forms.PictureBox
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents LinkLabel4 As System.Windows.Forms.LinkLabel
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents CheckBox13 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox14 As System.Windows.Forms.CheckBox
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Panel4 As System.Windows.Forms.Panel

    Private r As New Random()
    Private supportedPlugins As String() = New String(-1) {}
    Private colorizatorPanelBackColor As Color = Color.White
    Private colorizatorButtonBackColor As Color = ColorTranslator.FromOle(RGB(0, 131, 183))
    Private colorizatorButtonForeColor As Color = Color.White
    Private colorizatorLinkColor As Color = ColorTranslator.FromOle(RGB(0, 131, 183))
    Private pluginIconsPlaced As Integer = 0
    Private pluginIconsTop As Integer = 40
    Private formLoaded As Boolean = False
    Private ignoredCheckChanges As Boolean = False
    Private defaultCookies As String = ".google.com" & vbCrLf & ".facebook.com" & vbCrLf & ".twitter.com" & vbCrLf & ".youtube.com" & vbCrLf & ".galretor.com"
    Private preCalculationInProgress As Boolean = False
    Private totalDeletedBytes4refresher As Long = 0L
    Private tempGIFimage As PictureBox
    Private pluginIconSize As Integer = 24
    Private dontUpdateThisPluginIconUID As String

    Public Sub New()
        InitializeComponent()
    End Sub

End Class
