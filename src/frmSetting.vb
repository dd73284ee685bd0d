' Defines part of a settings form: it declares the WithEvents fields for numbered groups of text
' boxes, labels and check boxes, three form-level fields, and a handler that closes the form when
' its close button is clicked. The control fields are filled in by the designer-generated setup,
' and the Handles clause ties the button's click event to the close handler.
Imports System.Data.OleDb

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmSetting
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses bind event handlers to these controls. Friend lets other
    ''' code in the same assembly read them as well as this form.
    ''' </summary>
    Friend WithEvents txtdtmfinv8 As System.Windows.Forms.TextBox
    Friend WithEvents Label92 As System.Windows.Forms.Label
    Friend WithEvents txtdtmfthr8 As System.Windows.Forms.TextBox
    Friend WithEvents Label93 As System.Windows.Forms.Label
    Friend WithEvents Label94 As System.Windows.Forms.Label
    Friend WithEvents txtdtmfinv9 As System.Windows.Forms.TextBox
    Friend WithEvents Label95 As System.Windows.Forms.Label
    Friend WithEvents txtdtmfthr9 As System.Windows.Forms.TextBox
    Friend WithEvents Label96 As System.Windows.Forms.Label
    Friend WithEvents Label97 As System.Windows.Forms.Label
    Friend WithEvents txtdtmfinv10 As System.Windows.Forms.TextBox
    Friend WithEvents Label98 As System.Windows.Forms.Label
    Friend WithEvents txtdtmfthr10 As System.Windows.Forms.TextBox
    Friend WithEvents Label99 As System.Windows.Forms.Label
    ''' <summary>
    ''' Eleven check boxes: the unsuffixed chkdtmf plus chkdtmf1 through chkdtmf10, so the suffixes
    ''' run from none up to 10 rather than starting at 0.
    ''' </summary>
    Friend WithEvents chkdtmf As System.Windows.Forms.CheckBox
    Friend WithEvents chkdtmf1 As System.Windows.Forms.CheckBox
    Friend WithEvents chkdtmf2 As System.Windows.Forms.CheckBox
    Friend WithEvents chkdtmf3 As System.Windows.Forms.CheckBox
    Friend WithEvents chkdtmf4 As System.Windows.Forms.CheckBox
    Friend WithEvents chkdtmf5 As System.Windows.Forms.CheckBox
    Friend WithEvents chkdtmf6 As System.Windows.Forms.CheckBox
    Friend WithEvents chkdtmf7 As System.Windows.Forms.CheckBox
    Friend WithEvents chkdtmf8 As System.Windows.Forms.CheckBox
    Friend WithEvents chkdtmf9 As System.Windows.Forms.CheckBox
    Friend WithEvents chkdtmf10 As System.Windows.Forms.CheckBox
    Friend WithEvents Label101 As System.Windows.Forms.Label
    Friend WithEvents Label100 As System.Windows.Forms.Label
    ''' <summary>
    ''' Eleven text boxes follow the same numbering: txtcdelay with no suffix, then txtcdelay1
    ''' through txtcdelay10. Each one sits beside a pair of numbered labels.
    ''' </summary>
    Friend WithEvents txtcdelay As System.Windows.Forms.TextBox
    Friend WithEvents Label102 As System.Windows.Forms.Label
    Friend WithEvents Label103 As System.Windows.Forms.Label
    Friend WithEvents txtcdelay1 As System.Windows.Forms.TextBox
    Friend WithEvents Label104 As System.Windows.Forms.Label
    Friend WithEvents Label105 As System.Windows.Forms.Label
    Friend WithEvents txtcdelay2 As System.Windows.Forms.TextBox
    Friend WithEvents Label106 As System.Windows.Forms.Label
    Friend WithEvents Label107 As System.Windows.Forms.Label
    Friend WithEvents txtcdelay3 As System.Windows.Forms.TextBox
    Friend WithEvents Label108 As System.Windows.Forms.Label
    Friend WithEvents Label109 As System.Windows.Forms.Label
    Friend WithEvents txtcdelay4 As System.Windows.Forms.TextBox
    Friend WithEvents Label110 As System.Windows.Forms.Label
    Friend WithEvents Label111 As System.Windows.Forms.Label
    Friend WithEvents txtcdelay5 As System.Windows.Forms.TextBox
    Friend WithEvents Label112 As System.Windows.Forms.Label
    Friend WithEvents Label113 As System.Windows.Forms.Label
    Friend WithEvents txtcdelay6 As System.Windows.Forms.TextBox
    Friend WithEvents Label114 As System.Windows.Forms.Label
    Friend WithEvents Label115 As System.Windows.Forms.Label
    Friend WithEvents txtcdelay7 As System.Windows.Forms.TextBox
    Friend WithEvents Label116 As System.Windows.Forms.Label
    Friend WithEvents Label117 As System.Windows.Forms.Label
    Friend WithEvents txtcdelay8 As System.Windows.Forms.TextBox
    Friend WithEvents Label118 As System.Windows.Forms.Label
    Friend WithEvents Label119 As System.Windows.Forms.Label
    Friend WithEvents txtcdelay9 As System.Windows.Forms.TextBox
    Friend WithEvents Label120 As System.Windows.Forms.Label
    Friend WithEvents Label121 As System.Windows.Forms.Label
    Friend WithEvents txtcdelay10 As System.Windows.Forms.TextBox

    ''' <summary>
    ''' A Dim at class level declares a Private instance field, so each open instance of the form
    ''' keeps its own str, channel and p values.
    ''' </summary>
    Dim str As String
    Dim channel As String
    Dim p As Integer

    ''' <summary>
    ''' Me.Close raises the form's closing events, which can cancel the close. A form shown
    ''' modelessly is disposed. A form shown with ShowDialog is only hidden, and its DialogResult
    ''' becomes Cancel.
    ''' </summary>
    Private Sub cmdclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdclose.Click
        Me.Close()
    End Sub
End Class
