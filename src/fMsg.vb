Option Strict Off
Option Explicit On
''' <summary>
''' A small dialog that sets its help context and centers itself on load, and unloads through the
''' library helper when OK is clicked.
''' </summary>
Friend Class fMsg
    Inherits VBLibrary.VB6Form

    ''' <summary>
    ''' Construction goes through InitializeComponents, which raises ObjectIsInitializing while the
    ''' designer controls are built.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponents()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub InitializeComponents()
        Me.ObjectIsInitializing = True
        InitializeComponent()
        Me.ObjectIsInitializing = False
    End Sub

    Private Sub cmdOK_Click() Handles cmdOK.Click
        VBLibrary.VB6Methods.Unload6(Me)
    End Sub
    Private Sub Form_Load() Handles MyBase.Load
        CR77Lib.setaHelpContextID(Me)
        ' Replaces the designer's resource icon with FMDI's icon every time the form loads.
        Me.Icon = FMDI.Icon
        CR_s76CenterForm(Me)
    End Sub
End Class
