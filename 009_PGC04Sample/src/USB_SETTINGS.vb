' Edits a USB link's ID, delimiter and timeout in a dialog. The caller sets ID, Delimiter and
' TimeOut before showing it, and Load copies them into the controls. The TimeOut property is
' updated when its text box passes validation. State reports True only if the dialog was closed
' with OK.
Option Strict Off
Option Explicit On

Public Class USB_Settings
	Inherits System.Windows.Forms.Form
	''' <summary>
	''' ID is exposed as a string; setting it uses CInt, so non-numeric text raises an error.
	''' </summary>
	Private m_ID As Integer
	Private m_Delimiter As String
	Private m_TimeOut As Integer
	''' <summary>
	''' Cleared in the constructor and at Load, so a dialog closed by any means other than OK
	''' reports False.
	''' </summary>
	Private m_SetFlg As Boolean
	
	Public Sub New()
		MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call.
        m_SetFlg = False

    End Sub
	
	Public ReadOnly Property State() As Boolean
		Get
			State = m_SetFlg
		End Get
	End Property
	
	Public Property ID() As String
		Get
			ID = CStr(m_ID)
		End Get
		Set(ByVal Value As String)
			m_ID = CInt(Value)
		End Set
	End Property
	
	Public Property Delimiter() As String
		Get
			Delimiter = m_Delimiter
		End Get
		Set(ByVal Value As String)
			m_Delimiter = Value
		End Set
	End Property
	
	Public Property TimeOut() As Integer
		Get
			TimeOut = m_TimeOut
		End Get
		Set(ByVal Value As Integer)
			m_TimeOut = Value
		End Set
	End Property

    Private Sub USB_Settings_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        m_SetFlg = False
        Chg_ID_Data()
    End Sub

    Private Sub USBOKButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles USBOKButton.Click
        m_SetFlg = True
        Me.Close()
    End Sub

    Private Sub USBNGButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles USBNGButton.Click
        m_SetFlg = False
        Me.Close()
    End Sub

    Private Sub Chg_ID_Data()
        IDText.Text = ID
        ' vbCrLf selects item 0 and vbLf selects item 2; any other value, including empty, selects
        ' item 1. DlmList needs at least three items.
        If Delimiter = vbCrLf Then
            DlmList.Text = DlmList.Items(0)
        ElseIf Delimiter = vbLf Then
            DlmList.Text = DlmList.Items(2)
        Else
            DlmList.Text = DlmList.Items(1)
        End If
        TimOutText.Text = CStr(TimeOut)
    End Sub

	Private Sub TimOutText_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TimOutText.Validating
		' Accepts 0 to 600 inclusive, so "600" passes and "601" or "-1" fails. Cancelling keeps
		' the focus in the box.
		If Not IsNumeric(TimOutText.Text) Or Val(TimOutText.Text) < 0 Or Val(TimOutText.Text) > 600 Then
			MsgBox("Invalid value! TimeOut = 0 <- -> 600", MsgBoxStyle.Critical, Reflection.Assembly.GetExecutingAssembly.GetName.Name)
			e.Cancel = True
		Else
			e.Cancel = False
			' The string is converted implicitly under Option Strict Off, so "12.5" is stored as
			' 12.
			TimeOut = TimOutText.Text
		End If
	End Sub
End Class
