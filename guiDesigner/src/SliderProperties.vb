' Declares the fields and lifetime code of the slider properties dialog, a Windows Forms form. It
' holds the dialog's labels, text boxes, check boxes, combo boxes, radio buttons and tabs, plus an
' ElementHost for a preview, alongside two GUISlider references and two Boolean flags. The
' constructor runs InitializeComponent, and Dispose releases the designer's component container
' before the base form cleans up.
Imports System.Windows.Forms.Integration

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class SliderProperties
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods with Handles clauses receive these controls' events once the fields
    ''' are assigned; until then each field is Nothing.
    ''' </summary>
    Friend WithEvents lblTxtWOn As System.Windows.Forms.Label
    Friend WithEvents txtIndicatorYOn As System.Windows.Forms.TextBox
    Friend WithEvents lblTxtYOn As System.Windows.Forms.Label
    Friend WithEvents txtIndicatorXOn As System.Windows.Forms.TextBox
    Friend WithEvents lblTxtXOn As System.Windows.Forms.Label
    Friend WithEvents chkHidden As System.Windows.Forms.CheckBox
    Friend WithEvents chkZoom As System.Windows.Forms.CheckBox
    Friend WithEvents txtZoom As System.Windows.Forms.TextBox
    Friend WithEvents txtZoomOffsetY As System.Windows.Forms.TextBox
    Friend WithEvents lblZoomOffsetY As System.Windows.Forms.Label
    Friend WithEvents txtZoomOffsetX As System.Windows.Forms.TextBox
    Friend WithEvents lblZoomOffsetX As System.Windows.Forms.Label
    Friend WithEvents chkSim As System.Windows.Forms.CheckBox
    Friend WithEvents chkHideActive As System.Windows.Forms.CheckBox
    Friend WithEvents grpCommands As System.Windows.Forms.GroupBox
    Friend WithEvents cboOnRelease As System.Windows.Forms.ComboBox
    Friend WithEvents lblOnRelease As System.Windows.Forms.Label
    Friend WithEvents cboOnDrag As System.Windows.Forms.ComboBox
    Friend WithEvents lblOnDrag As System.Windows.Forms.Label
    Friend WithEvents cboOnPress As System.Windows.Forms.ComboBox
    Friend WithEvents lblOnPress As System.Windows.Forms.Label
    Friend WithEvents lblSliderVal As System.Windows.Forms.Label
    Friend WithEvents radHexString As System.Windows.Forms.RadioButton
    Friend WithEvents radHex As System.Windows.Forms.RadioButton
    Friend WithEvents radDec As System.Windows.Forms.RadioButton
    Friend WithEvents chkInvert As System.Windows.Forms.CheckBox
    Friend WithEvents tabSliderInfo As System.Windows.Forms.TabControl
    Friend WithEvents tabDesign As System.Windows.Forms.TabPage
    Friend WithEvents tabActions As System.Windows.Forms.TabPage
    ''' <summary>
    ''' ElementHost comes from System.Windows.Forms.Integration, the reason for the Imports above,
    ''' and lets this Windows Forms dialog show a WPF element.
    ''' </summary>
    Friend WithEvents PreviewHost As System.Windows.Forms.Integration.ElementHost
    Friend WithEvents txtHOff As System.Windows.Forms.TextBox
    Friend WithEvents lblHOff As System.Windows.Forms.Label
    Friend WithEvents txtWOff As System.Windows.Forms.TextBox
    Friend WithEvents lblWOff As System.Windows.Forms.Label
    Friend WithEvents txtHOn As System.Windows.Forms.TextBox
    Friend WithEvents lblHOn As System.Windows.Forms.Label
    Friend WithEvents txtWOn As System.Windows.Forms.TextBox
    Friend WithEvents lblWOn As System.Windows.Forms.Label

    Private m_Slider As GUISlider
    Private m_PreviewSlider As GUISlider
    Private m_Initialized As Boolean = False
    ' The indicator state shown in the preview: False = Inactive tab, True = Active tab.
    Private m_SliderState As Boolean = False

    ''' <summary>
    ''' InitializeComponent must run first, because the WithEvents controls stay Nothing until it
    ''' assigns them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' components is only created when the designer adds container-tracked components, so it
        ' can be Nothing; the disposing check limits this to explicit Dispose calls rather than
        ' finalization.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call runs in every case, so the form's own controls and handle are still
        ' released when components is Nothing.
        MyBase.Dispose(disposing)
    End Sub
End Class
