' Declares delegate types for handing the form's methods a control or label along with string or
' Double text, and a LogMsgType enum. Only the signatures live here, so any method used through
' one of these delegates must match its parameter list exactly, including the ByRef Control
' parameters.
Partial Public Class frmHandHeld
    Inherits System.Windows.Forms.Form

	Delegate Sub Cmb_DevLst(ByVal text As String)

    ''' <summary>
    ''' ByRef lets the target replace the caller's control variable, not just change the control's
    ''' properties.
    ''' </summary>
    Private Delegate Sub SetControlTextInvoker(ByRef ctl As Control, ByVal text As String)
    Private Delegate Sub DisableControlTextInvoker(ByRef ctl As Control, ByVal text As String)
    Private Delegate Sub EnableControlTextInvoker(ByRef ctl As Control, ByVal text As String)
    Private Delegate Sub EnableComboControlTextInvoker(ByRef ctl As Control, ByVal text As String)
    Private Delegate Sub SetControlNumericTextInvoker(ByRef ctl As Control, ByVal text As Double)
    Private Delegate Sub SetControlTextInvoker_rev1(ByRef ctl As Control, ByVal text As String)
    Private Delegate Sub SetControlAnalogTextInvoker(ByRef ctl As Control, ByVal text As String)
    Private Delegate Sub setLabelTxtInvoker(ByVal text As String, ByVal lbl As Label)
    Private Delegate Sub DisableControlNumericTextInvoker(ByRef ctl As Control, ByVal text As Double)
    Private Delegate Sub SetLablelControlTextInvoker(ByRef ctl As Control, ByVal test As String)
    Private Delegate Sub EnableControlNumericTextInvoker(ByRef ctl As Control, ByVal text As Double)
    Delegate Sub setTextCallBack(ByVal [text] As String)
    Delegate Sub TextMsg(ByVal [text] As String)
    Delegate Sub SetTempTextCallback4(ByVal [text] As Double, ByVal [text1] As Double)
    Delegate Sub SetTempTextCallback3(ByVal [text] As String)

    ''' <summary>
    ''' Error is a VB keyword, so the single member is written in brackets and has the value 0.
    ''' </summary>
    Public Enum LogMsgType
        [error] = 0

    End Enum

End Class
