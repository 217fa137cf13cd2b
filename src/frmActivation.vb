''' <summary>
''' Handles the activation dialog's events. The two radio buttons switch between two panels that sit
''' at the same place and size, so only one is shown at a time. Each activate button first checks
''' its fields. It then copies its own Tag ("3" activate only, "4" activate and register, "6" email)
''' into Me.Tag and sets DialogResult to OK, which closes a modal dialog and leaves that choice on
''' the form. Demo mode sets a shared flag instead of Tag. Each serial box moves focus to the next
''' once it holds five characters.
''' </summary>
Public Class frmActivation

    Private Sub optInternet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optInternet.Click
        pnlEmail.Visible = False
        pnlInternet.Visible = True

    End Sub

    ''' <summary>
    ''' GetSetting reads the stored computer code and falls back to an empty string, so the label is
    ''' blank if nothing was saved. The code is filled in each time this panel opens.
    ''' </summary>
    Private Sub optEmail_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optEmail.Click
        pnlInternet.Visible = False
        lblMachineCode.Text = GetSetting("RensaVan", "Settings", "ComputerCode", "")
        pnlEmail.Visible = True

    End Sub

    ''' <summary>
    ''' One handler serves both Internet buttons, and the sender's Tag tells them apart. Only "4",
    ''' the register button, also requires the registration fields.
    ''' </summary>
    Private Sub cmdActivate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRegister.Click, cmdActivate.Click

        ' This checks only that each of the five parts is non-empty. A part shorter than five
        ' characters still passes.
        If txtSerialNumber.Text.Length = 0 Or txtSN2.Text.Length = 0 Or txtSN3.Text.Length = 0 Or txtSN4.Text.Length = 0 Or txtSN5.Text.Length = 0 Then
            MessageBox.Show("Please enter the complete Serial Number.", "Activate", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            txtSerialNumber.Focus()
            Exit Sub
        End If

        ' The checks run in field order and stop at the first gap. Focus goes to that field, so
        ' the user fixes one field per click.
        If CType(sender, Button).Tag = "4" Then
            If txtFirstName.Text.Length = 0 Then
                MessageBox.Show("Please enter your First Name.", "Register", MessageBoxButtons.OK, MessageBoxIcon.Stop)
                txtFirstName.Focus()
                Exit Sub
            End If
            If txtLastName.Text.Length = 0 Then
                MessageBox.Show("Please enter your Last Name.", "Register", MessageBoxButtons.OK, MessageBoxIcon.Stop)
                txtLastName.Focus()
                Exit Sub
            End If
            If txtCity.Text.Length = 0 Then
                MessageBox.Show("Please enter the City where you live.", "Register", MessageBoxButtons.OK, MessageBoxIcon.Stop)
                txtCity.Focus()
                Exit Sub
            End If
            If txtState.Text.Length = 0 Then
                MessageBox.Show("Please enter the State where you live.", "Register", MessageBoxButtons.OK, MessageBoxIcon.Stop)
                txtState.Focus()
                Exit Sub
            End If
            If txtEmail.Text.Length = 0 Then
                MessageBox.Show("Please enter your Email Address.", "Register", MessageBoxButtons.OK, MessageBoxIcon.Stop)
                txtEmail.Focus()
                Exit Sub
            End If
        End If

        ' Me.Tag is set before DialogResult, so the chosen path is already stored when the form
        ' closes.
        Me.Tag = CType(sender, Button).Tag
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub cmdActivateEmail_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdActivateEmail.Click

        If txtEmailSerialNumber.Text.Length = 0 Or txtEmailSerial2.Text.Length = 0 Or txtEmailSerial3.Text.Length = 0 Or txtEmailSerial4.Text.Length = 0 Or txtEmailSerial5.Text.Length = 0 Then
            MessageBox.Show("Please enter your complete Serial Number.", "Email Activation", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            txtEmailSerialNumber.Focus()
            Exit Sub
        End If
        ' Each failed check keeps the form open with DialogResult unchanged, so the user can
        ' correct the field and try again.
        If txtActivationCode.Text.Length = 0 Then
            MessageBox.Show("Please enter your Activation Code.", "Email Activation", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            txtActivationCode.Focus()
            Exit Sub
        End If
        ' If the first serial part is "STCMU" (any case), the activation code must contain "|".
        ' For example, "AB|12" passes and "AB12" is rejected. All other serials skip this format
        ' check.
        If txtEmailSerialNumber.Text.ToUpper = "STCMU" AndAlso txtActivationCode.Text.IndexOf("|") < 0 Then
            MessageBox.Show("You have entered an incorrectly formatted Activation Code.", "Email Activation", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            txtActivationCode.Focus()
            Exit Sub
        End If

        Me.Tag = CType(sender, Button).Tag
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub frmActivation_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    ''' <summary>
    ''' Me.Tag is left as it was, so the caller is told about demo mode only through gbDemo.
    ''' </summary>
    Private Sub cmdDemo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDemo.Click
        RensaVanMain.gbDemo = True
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    ''' <summary>
    ''' All work waits until the first box holds five characters. For "STCMU" (any case), the
    ''' registration fields, their labels and the register button are turned off, which leaves only
    ''' "Activate Only". Any other five characters turn them back on. If the user later deletes a
    ''' character, that state stays as it is until the box holds five characters again.
    ''' </summary>
    Private Sub txtSerialNumber_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSerialNumber.TextChanged
        If txtSerialNumber.Text.Length = 5 Then
            txtSN2.Focus()
            If txtSerialNumber.Text.ToUpper = "STCMU" Then
                Label4.Enabled = False
                Label5.Enabled = False
                Label6.Enabled = False
                Label7.Enabled = False
                Label8.Enabled = False
                Label9.Enabled = False
                txtFirstName.Enabled = False
                txtLastName.Enabled = False
                txtCity.Enabled = False
                txtState.Enabled = False
                txtEmail.Enabled = False
                cmdRegister.Enabled = False
            Else
                Label4.Enabled = True
                Label5.Enabled = True
                Label6.Enabled = True
                Label7.Enabled = True
                Label8.Enabled = True
                Label9.Enabled = True
                txtFirstName.Enabled = True
                txtLastName.Enabled = True
                txtCity.Enabled = True
                txtState.Enabled = True
                txtEmail.Enabled = True
                cmdRegister.Enabled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Each box hands focus to the next. MaxLength of 5 stops typing past that point, and txtSN5 is
    ''' the end of the chain.
    ''' </summary>
    Private Sub txtSN2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSN2.TextChanged
        If txtSN2.Text.Length = 5 Then
            txtSN3.Focus()
        End If
    End Sub

    Private Sub txtSN3_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSN3.TextChanged
        If txtSN3.Text.Length = 5 Then
            txtSN4.Focus()
        End If
    End Sub

    Private Sub txtSN4_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSN4.TextChanged
        If txtSN4.Text.Length = 5 Then
            txtSN5.Focus()
        End If
    End Sub

    ''' <summary>
    ''' The email serial uses the same chain but does not toggle any fields. The "STCMU" rule here
    ''' is enforced only when Activate is clicked.
    ''' </summary>
    Private Sub txtEmailSerialNumber_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtEmailSerialNumber.TextChanged
        If txtEmailSerialNumber.Text.Length = 5 Then
            txtEmailSerial2.Focus()
        End If
    End Sub

    Private Sub txtEmailSerial2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtEmailSerial2.TextChanged
        If txtEmailSerial2.Text.Length = 5 Then
            txtEmailSerial3.Focus()
        End If
    End Sub

    Private Sub txtEmailSerial3_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtEmailSerial3.TextChanged
        If txtEmailSerial3.Text.Length = 5 Then
            txtEmailSerial4.Focus()
        End If
    End Sub

    ''' <summary>
    ''' txtEmailSerial5 has no handler, so focus stays there after the fifth part.
    ''' </summary>
    Private Sub txtEmailSerial4_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtEmailSerial4.TextChanged
        If txtEmailSerial4.Text.Length = 5 Then
            txtEmailSerial5.Focus()
        End If
    End Sub
End Class
