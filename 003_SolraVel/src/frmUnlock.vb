Option Strict On
Option Explicit On
Option Infer On

''' <summary>
''' Challenge-response dialog: it shows an override code computed from the current time and month.
''' Authorized becomes True only when the typed unlock code matches the value derived from that
''' override code, and Cancel leaves it False.
''' </summary>
Public Class frmUnlock

    Private Const MSGTITLE As String = "Service Unlock"
    Private p_authorized As Boolean = False
    Private p_overridecode As String = ""
    Private p_unlockcode As String = ""
    Private m_TextWrapper As TextWrapper

    Public Sub New()

        ' This call is required by the designer.
        Me.InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Try
            Label3.Visible = False
            txtOverride.Clear()
            txtUnlock.Clear()

            ' The override code is generated during construction, so one is already on screen when
            ' the dialog first appears. btnRefresh generates a new one.
            Call GenerateOverride()

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, MSGTITLE)

        End Try

    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click

        Me.DialogResult = Windows.Forms.DialogResult.Cancel

    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click

        Dim xcorrect As String

        'Read in Override Code and Unlock Code
        Try
            ' Assigning through the properties trims both entries, so leading or trailing spaces
            ' never affect the comparison below.
            OverrideCode = txtOverride.Text
            UnlockCode = txtUnlock.Text

            'Unlock field mustn't be left blank
            If UnlockCode Is Nothing OrElse UnlockCode.Length = 0 Then
                MsgBox("You have not entered an unlock code!", MsgBoxStyle.Exclamation, MSGTITLE)
                txtUnlock.Text = ""
                txtUnlock.PasswordChar = Nothing
                txtUnlock.Focus()
                Exit Sub

            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, MSGTITLE)
            Exit Sub

        End Try

        ' Derive correct corresponding Unlock Code
        Try
            ' Reverses the generator's steps. The override code is read as hex, its octal digits
            ' are reread as a decimal number, tripled and written back in hex. Example: override
            ' "93F58" is 606040, which is octal "2237530"; 2237530 times 3 is 6712590, giving
            ' "666D0E".
            xcorrect = Hex(CLng(Oct(Val("&H" & OverrideCode))) * 3)

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, MSGTITLE)
            Exit Sub

        End Try

        'Compare correct corresponding Unlock Code to what was entered by the user
        'If there is a match, the user is authorized.
        If String.Compare(UnlockCode, xcorrect) = 0 Then
            Application.DoEvents()
            Label3.Visible = True
            Label3.Refresh()

            p_authorized = True

            Application.DoEvents()
            ' The short pause after DoEvents lets Label3 be seen before setting DialogResult
            ' closes the dialog.
            Threading.Thread.Sleep(250)
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Exit Sub

        Else
            MsgBox("Unlock code is invalid for this override code.", MsgBoxStyle.Exclamation, MSGTITLE)

            ' Entries starting with S or T were masked by the KeyDown handler, so they are cleared
            ' rather than shown unmasked for editing.
            If UnlockCode.StartsWith("S") Or UnlockCode.StartsWith("T") Then
                txtUnlock.Text = ""

            Else
                txtUnlock.PasswordChar = Nothing

            End If

            txtUnlock.SelectAll()
            txtUnlock.Focus()

        End If

    End Sub

    Private Sub btnRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefresh.Click

        Call GenerateOverride()

    End Sub

    Private Sub GenerateOverride()
        Dim nowtime As TimeSpan
        Dim nownow As Date
        Dim strhr As String
        Dim strmin As String
        Dim strmm As String
        Dim xcode As Double
        Dim xsea As String

        nowtime = Now.TimeOfDay
        nownow = Now.Date

        Try
            txtUnlock.PasswordChar = Nothing
            txtUnlock.Clear()
            With nowtime.ToString
                ' TimeSpan.ToString gives "hh:mm:ss...", so characters 6-7 are the seconds and
                ' characters 3-4 are the minutes. strhr therefore holds the seconds field.
                strhr = .Substring(6, 2)
                strmin = .Substring(3, 2)
            End With
            strmm = nownow.Month.ToString

            ' Example: at 10:25:07 in March, strhr is 7, strmin is 25 and strmm is 3, so xcode =
            ' 511 + 975 + 259 + 10737 = 12482.
            xcode = (Val(strhr) * 73) + (Val(strmin) * 39) + (Val(strhr) * 37) + (Val(strmm) * 3579)
            ' 16 * 12482 = 199712, which is octal "606040". Hex then reads that string as the
            ' decimal number 606040 and returns "93F58", the code that is displayed.
            xsea = Oct(16 * xcode)
            xsea = Hex(xsea)

            txtOverride.Text = xsea
            txtUnlock.Focus()

        Catch ex As Exception
            ' On failure, "#ERROR" is shown in place of a code.
            txtOverride.Text = "#ERROR"
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, MSGTITLE)

        End Try

    End Sub

    Friend ReadOnly Property Authorized() As Boolean
        Get
            Return p_authorized

        End Get

    End Property

    Private Property OverrideCode() As String
        Get
            Return p_overridecode
        End Get
        Set(ByVal Value As String)
            p_overridecode = Value.Trim
        End Set
    End Property

    Private Property UnlockCode() As String
        Get
            Return p_unlockcode
        End Get
        Set(ByVal Value As String)
            p_unlockcode = Value.Trim
        End Set
    End Property

    Private Sub txtUnlock_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtUnlock.KeyDown
        Select Case e.KeyValue
            ' Typing S or T switches the box to masked input. TextChanged removes the mask again
            ' once the box is emptied.
            Case Keys.S, Keys.T
                Me.txtUnlock.PasswordChar = "*"c

            Case Else

        End Select

    End Sub

    Private Sub txtUnlock_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtUnlock.KeyPress
        ' Enter submits through btnOK, so keyboard entry runs the same check as a click.
        If e.KeyChar = ChrW(Keys.Enter) Then
            Me.btnOK.Focus()
            Me.btnOK.PerformClick()

        End If

    End Sub

    Private Sub txtUnlock_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtUnlock.KeyUp

    End Sub

    Private Sub txtUnlock_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtUnlock.TextChanged

        If Me.txtUnlock.Text.Length = 0 Then
            Me.txtUnlock.PasswordChar = Nothing
        End If

    End Sub

    Private Sub frmUnlock_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

End Class

#Region " Classes "
''' <summary>
''' Restricts a TextBox's typed characters to those in ValidChars, while Backspace always gets
''' through.
''' </summary>
Public Class TextWrapper
    Private Process As Boolean
    Private WithEvents TextBox As System.Windows.Forms.TextBox
    Private ReadOnly ValidChars As String

    Public Sub New(ByVal etextbox As System.Windows.Forms.TextBox, ByVal evalidchars As String)

        TextBox = etextbox
        ValidChars = evalidchars

    End Sub

    ''' <summary>
    ''' KeyDown fires before KeyPress for the same key, so Process tells Textbox_Keypress whether
    ''' the current key is Backspace.
    ''' </summary>
    Private Sub TextBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox.KeyDown

        If e.KeyCode <> System.Windows.Forms.Keys.Back Then
            Process = True
        Else
            Process = False
        End If

    End Sub

    Private Sub Textbox_Keypress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox.KeyPress

        ' Setting Handled drops the character. IndexOf(Char) matches against ValidChars
        ' case-sensitively.
        If Process AndAlso ValidChars.IndexOf(e.KeyChar) < 0 Then
            e.Handled = True
        End If

    End Sub

End Class
#End Region
