' Turns this form into a click-through, semi-transparent, always-on-top overlay. A timer then
' keeps its opacity and colour in step with controls on Form1. The window style is read once at
' load, and each later update ORs the layered and transparent flags onto that saved value. The
' form closes itself when Form1's close checkbox is checked.
Imports System.Runtime.InteropServices


Public Class Shades
    ''' <summary>
    ''' Holds the extended style read at load, so each reapplication starts from the original bits
    ''' instead of stacking on earlier changes.
    ''' </summary>
    Private start_prg As Integer
    <DllImport("user32", EntryPoint:="GetWindowLong")> _
     Public Shared Function GetWindowLong( _
             ByVal hWnd As IntPtr, ByVal nIndex As GWL) As Integer
    End Function

    <DllImport("user32", EntryPoint:="SetWindowLong")> _
    Public Shared Function SetWindowLong( _
            ByVal hWnd As IntPtr, _
            ByVal nIndex As GWL, _
            ByVal dsNewLong As WS_EX) As Integer
    End Function

    Public Enum GWL
        ExStyle = -20
    End Enum

    Public Enum WS_EX
        ''' <summary>
        ''' Transparent lets mouse input fall through to windows beneath; Layered is needed before
        ''' SetLayeredWindowAttributes has any effect.
        ''' </summary>
        Transparent = &H20
        Layered = &H80000
    End Enum

    Public Declare Function SetLayeredWindowAttributes Lib "user32.dll" ( _
    ByVal hWnd As IntPtr, _
    ByVal crKey As Integer, _
    ByVal alpha As Byte, _
    ByVal dwFlags As LWA) As Boolean

    Public Enum LWA
        ColorKey = &H1
        Alpha = &H2
    End Enum
    Private Sub Shades_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Must run before SetWindowInt, which reads start_prg.
        start_prg = GetWindowLong(Me.Handle, GWL.ExStyle)
        SetWindowInt()
        TopMost = True
    End Sub

    Private Sub SetWindowInt()
        SetWindowLong(Me.Handle, GWL.ExStyle, start_prg Or WS_EX.Layered Or WS_EX.Transparent)

        ' The slider value is a percentage; for example 50 gives 255 × 0.5 = 127.5, which converts
        ' to Byte 128. crKey is ignored because only the Alpha flag is passed.
        SetLayeredWindowAttributes(Me.Handle, 0, 255 * (TrnsprentSlider.Value() / 100), LWA.Alpha)
        ' The checked state marks the style as applied; the timer reapplies it only while the box
        ' is unchecked.
        CheckBox1.CheckState = CheckState.Checked
    End Sub

    Private Sub SldrTransval_Click()
    End Sub

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        ' The text is converted implicitly, so non-numeric text or a value outside the slider's
        ' range throws.
        TrnsprentSlider.Value = Form1.slidrTextBox.Text
        If CheckBox1.CheckState = CheckState.Unchecked Then
            SetWindowInt()
        End If
        If Me.BackColor <> Form1.Button1.BackColor Then
            Me.BackColor = Form1.Button1.BackColor
        End If
        If Form1.clozCheckBox1.CheckState = CheckState.Checked Then
            ' The flag is reset before closing so a later overlay does not close at once.
            Form1.clozCheckBox1.CheckState = CheckState.Unchecked
            Me.Close()
        End If

    End Sub

End Class
