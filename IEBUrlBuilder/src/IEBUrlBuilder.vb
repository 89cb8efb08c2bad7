' Designer-side half of a Windows Forms window that declares its controls with event hookup and
' keeps form-level state fields. The constructor builds the controls, and Dispose tears them down
' before the base form.
Imports Microsoft.Win32
Imports System.Security
Imports System.Threading
Imports System.ComponentModel

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class IEBUrlBuilder
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents lblLatLimit As System.Windows.Forms.Label
    Friend WithEvents lblTooSmall As System.Windows.Forms.Label
    Friend WithEvents lblTooBig As System.Windows.Forms.Label
    Friend WithEvents tmrUpdate As System.Windows.Forms.Timer
    Friend WithEvents lblVer As System.Windows.Forms.Label
    Friend WithEvents cboMapType As System.Windows.Forms.ComboBox
    Friend WithEvents Label30 As System.Windows.Forms.Label

#Region " Vars and Properties "

    Private m_bLoading As Boolean = True

    Private Const AppTitle As String = "IEB Url Builder"

    Private cAPPF As New CommonApplicationData

    Private m_strAreaShapeFile As String = ""
    Private m_bLatParsed As Boolean = False
    Private m_bLonParsed As Boolean = False
    Private m_strUpgradeFile As String = ""

#End Region

    ''' <summary>
    ''' Field initializers, including the new CommonApplicationData and m_bLoading set to True, run
    ''' before this body, so they already hold values when InitializeComponent creates the controls.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Dispose
    ''' </summary>
    ''' <param name="disposing">true to release both managed and unmanaged resources; false to release only unmanaged resources.</param>
    ''' <remarks></remarks>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' components stays Nothing when no container was created, and on the finalizer path
            ' (disposing False) managed objects are not touched.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Runs in Finally so the base form is disposed even if releasing the container throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
