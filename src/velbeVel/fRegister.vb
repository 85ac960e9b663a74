' Designer-generated partial of a Windows Forms registration dialog. It declares the controls for
' choosing between trial and licensed mode, entering a serial and a key in four parts, user and
' order details, and a status label. It also declares per-form state for the application's
' identity, the current license object and the key text. The constructor builds the controls, and
' Dispose releases the component container.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class fRegister
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets event handlers bind to these controls through Handles clauses.
    ''' </summary>
    Friend WithEvents optTrial As System.Windows.Forms.RadioButton
    Friend WithEvents optTL As System.Windows.Forms.RadioButton
    Friend WithEvents grpHaveKey As System.Windows.Forms.GroupBox
    Friend WithEvents cmdRCancel As System.Windows.Forms.Button
    Friend WithEvents cmdRApply As System.Windows.Forms.Button
    Friend WithEvents cmdRReset As System.Windows.Forms.Button
    Friend WithEvents txtRTLSerial As System.Windows.Forms.TextBox
    Friend WithEvents lblTLSerial As System.Windows.Forms.Label
    Friend WithEvents Label54 As System.Windows.Forms.Label
    Friend WithEvents Label55 As System.Windows.Forms.Label
    Friend WithEvents Label56 As System.Windows.Forms.Label
    Friend WithEvents lblRDaysLeft As System.Windows.Forms.Label
    Friend WithEvents Label58 As System.Windows.Forms.Label
    Friend WithEvents Label59 As System.Windows.Forms.Label
    Friend WithEvents Label60 As System.Windows.Forms.Label
    Friend WithEvents Label61 As System.Windows.Forms.Label
    ''' <summary>
    ''' The key is split across four text boxes, numbered 01 to 04.
    ''' </summary>
    Friend WithEvents txtRKey04 As System.Windows.Forms.TextBox
    Friend WithEvents Label62 As System.Windows.Forms.Label
    Friend WithEvents txtRKey03 As System.Windows.Forms.TextBox
    Friend WithEvents Label63 As System.Windows.Forms.Label
    Friend WithEvents txtRKey02 As System.Windows.Forms.TextBox
    Friend WithEvents txtRCompany As System.Windows.Forms.TextBox
    Friend WithEvents txtRLevel As System.Windows.Forms.TextBox
    Friend WithEvents txtRUserName As System.Windows.Forms.TextBox
    Friend WithEvents txtRKey01 As System.Windows.Forms.TextBox
    Friend WithEvents txtREMail As System.Windows.Forms.TextBox
    Friend WithEvents txtRSerialNo As System.Windows.Forms.TextBox
    Friend WithEvents txtRDaysLeft As System.Windows.Forms.TextBox
    Friend WithEvents grpRegisterLKeyInfo As System.Windows.Forms.GroupBox
    Friend WithEvents cmdRPaste As System.Windows.Forms.Button
    Friend WithEvents sbarExMsg As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents Label51 As System.Windows.Forms.Label
    Friend WithEvents txRQComments As System.Windows.Forms.TextBox
    Friend WithEvents cmdActivateTrial As System.Windows.Forms.Button
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txRQOrder As System.Windows.Forms.TextBox

    ''' <summary>
    ''' These are Friend so that code elsewhere in the assembly can set them before the form is
    ''' used. Trial is off unless bAllowTrial is set to True.
    ''' </summary>
    Friend sAppPath As String
    Friend sAppName As String
    Friend sUIAppCode As String
    Friend bAllowTrial As Boolean = False

    ''' <summary>
    ''' This is Nothing until assigned.
    ''' </summary>
    Dim oCurLicense As clsVelbeVel
    ''' <summary>
    ''' These start as empty strings rather than Nothing, so string comparisons and concatenation on
    ''' them never meet a null reference.
    ''' </summary>
    Dim sK01 As String = ""
    Dim sK02 As String = ""
    Dim sK03 As String = ""
    Dim sK04 As String = ""
    Dim sTLClip As String = ""

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The container is disposed only on an explicit Dispose call and only if it was created.
        ' On the finalizer path, disposing is False and managed objects are left alone.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base Form cleanup runs in every case.
        MyBase.Dispose(disposing)
    End Sub

End Class
