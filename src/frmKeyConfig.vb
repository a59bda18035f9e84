<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmKeyConfig
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' When a System.ComponentModel container is disposed, it disposes every component added to it.
    ''' This field stays Nothing until something assigns it.
    ''' </summary>
    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' Friend makes each of these control fields reachable from any code in the same assembly.
    ''' WithEvents makes Visual Basic wrap each field in a property. Whenever the field is
    ''' reassigned, handlers declared with a Handles clause for it are detached from the old control
    ''' and attached to the new one, and assigning Nothing drops them.
    ''' </summary>
    Friend WithEvents txtVPlayPause As System.Windows.Forms.TextBox
    Friend WithEvents txtVPlay1 As System.Windows.Forms.TextBox
    Friend WithEvents txtVPlay2 As System.Windows.Forms.TextBox
    Friend WithEvents txtVPlay3 As System.Windows.Forms.TextBox
    ''' <summary>
    ''' A control added to a panel's Controls collection is positioned relative to that panel, and
    ''' it is disposed when the panel is disposed.
    ''' </summary>
    Friend WithEvents Panel52 As System.Windows.Forms.Panel
    Friend WithEvents Label120 As System.Windows.Forms.Label
    Friend WithEvents Label121 As System.Windows.Forms.Label
    Friend WithEvents Label122 As System.Windows.Forms.Label
    Friend WithEvents Label123 As System.Windows.Forms.Label
    Friend WithEvents Label124 As System.Windows.Forms.Label
    Friend WithEvents Panel53 As System.Windows.Forms.Panel
    Friend WithEvents txtVMoveFirst As System.Windows.Forms.TextBox
    Friend WithEvents txtVMovePrevious As System.Windows.Forms.TextBox
    Friend WithEvents txtVMoveNext As System.Windows.Forms.TextBox
    Friend WithEvents txtVMoveLast As System.Windows.Forms.TextBox
    Friend WithEvents Panel54 As System.Windows.Forms.Panel
    Friend WithEvents Label125 As System.Windows.Forms.Label
    Friend WithEvents Label126 As System.Windows.Forms.Label
    Friend WithEvents Label127 As System.Windows.Forms.Label
    Friend WithEvents Label128 As System.Windows.Forms.Label
    Friend WithEvents txtVPlay6 As System.Windows.Forms.TextBox
    Friend WithEvents txtVPlay5 As System.Windows.Forms.TextBox
    Friend WithEvents txtVPlay4 As System.Windows.Forms.TextBox
    Friend WithEvents Label131 As System.Windows.Forms.Label
    Friend WithEvents Label130 As System.Windows.Forms.Label
    Friend WithEvents Label129 As System.Windows.Forms.Label
    ''' <summary>
    ''' A TabPage shows its contents only while it is the selected page of its parent TabControl.
    ''' Controls on other pages still exist and keep their Text while hidden.
    ''' </summary>
    Friend WithEvents tabNazo As System.Windows.Forms.TabPage
    Friend WithEvents grpNazo As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' A TableLayoutPanel places each child by its row and column cell rather than by its Location.
    ''' Moving a control inside it therefore means changing its cell, not its coordinates.
    ''' </summary>
    Friend WithEvents TableLayoutPanel10 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Panel55 As System.Windows.Forms.Panel
    Friend WithEvents txtNClearOperation As System.Windows.Forms.TextBox
    Friend WithEvents Panel56 As System.Windows.Forms.Panel
    Friend WithEvents Label132 As System.Windows.Forms.Label
    Friend WithEvents Panel57 As System.Windows.Forms.Panel
    Friend WithEvents txtNOperationMoveLeft As System.Windows.Forms.TextBox
    Friend WithEvents txtNOperationMoveRight As System.Windows.Forms.TextBox
    Friend WithEvents txtNOperationTurnLeft As System.Windows.Forms.TextBox
    Friend WithEvents txtNOperationTurnRight As System.Windows.Forms.TextBox
    Friend WithEvents txtNOperationPut As System.Windows.Forms.TextBox
    Friend WithEvents Panel58 As System.Windows.Forms.Panel
    Friend WithEvents Label135 As System.Windows.Forms.Label
    Friend WithEvents Label136 As System.Windows.Forms.Label
    Friend WithEvents Label137 As System.Windows.Forms.Label
    Friend WithEvents Label138 As System.Windows.Forms.Label
    Friend WithEvents Label139 As System.Windows.Forms.Label
    Friend WithEvents Panel59 As System.Windows.Forms.Panel
    Friend WithEvents txtNMoveFirst As System.Windows.Forms.TextBox
    Friend WithEvents txtNMovePrevious As System.Windows.Forms.TextBox
    Friend WithEvents txtNMoveNext As System.Windows.Forms.TextBox
    Friend WithEvents txtNMoveLast As System.Windows.Forms.TextBox
    Friend WithEvents Panel60 As System.Windows.Forms.Panel
    Friend WithEvents Label141 As System.Windows.Forms.Label
    Friend WithEvents Label142 As System.Windows.Forms.Label
    Friend WithEvents Label143 As System.Windows.Forms.Label
    Friend WithEvents Label144 As System.Windows.Forms.Label
    ''' <summary>
    ''' The order in which these fields are declared has no effect on screen position or tab order.
    ''' Those come from each control's parent, Location or cell, and TabIndex.
    ''' </summary>
    Friend WithEvents txtVPlay10 As System.Windows.Forms.TextBox
    Friend WithEvents txtVPlay9 As System.Windows.Forms.TextBox
    Friend WithEvents txtVPlay8 As System.Windows.Forms.TextBox
    Friend WithEvents txtVPlay7 As System.Windows.Forms.TextBox
    Friend WithEvents Label117 As System.Windows.Forms.Label
    Friend WithEvents Label116 As System.Windows.Forms.Label
    Friend WithEvents Label115 As System.Windows.Forms.Label
    Friend WithEvents Label114 As System.Windows.Forms.Label
    Friend WithEvents txtVSpeedDown As System.Windows.Forms.TextBox
    Friend WithEvents txtVSpeedUp As System.Windows.Forms.TextBox
    Friend WithEvents Label133 As System.Windows.Forms.Label
    Friend WithEvents Label118 As System.Windows.Forms.Label
    ''' <summary>
    ''' Clicking the button, or pressing Enter or Space while it has focus, raises Click. Because
    ''' the field is WithEvents, a method declared with Handles btnDefault.Click receives that
    ''' event.
    ''' </summary>
    Friend WithEvents btnDefault As System.Windows.Forms.Button
    ''' <summary>
    ''' Dim at class scope in Visual Basic means Private, so only this class can reach mFormSettings
    ''' and mKeyConfig. Both start as Nothing, and any member access on them before they are
    ''' assigned throws a NullReferenceException.
    ''' </summary>
    Dim mFormSettings As CFormSettings.CFormFile
    ''' <summary>
    ''' Unlike the control fields above, this field is not declared WithEvents. No method here can
    ''' attach to it through a Handles clause, and any event subscription on it would need
    ''' AddHandler.
    ''' </summary>
    Dim mKeyConfig As CKeyConfig
End Class
