' Lets the user choose, per character, which action each of a set of bytes in the host's loaded
' file holds. Each time the form is shown, six table panels are rebuilt from paired resources: one
' lists addresses and one lists action names. Each row gets a combobox whose selected index is the
' byte's value. A change in a combobox writes its new index back through the host, finding the
' address from the combobox's row in its panel. The six address collections link FillPanel to the
' handlers, so their order must match the panel rows.
Imports System.Collections.ObjectModel
Imports PluginSystem
Public Class ActionSwitch
    Implements IPlugin
    ''' <summary>
    ''' There is one collection per character panel, and item n holds the address for row n; each is
    ''' replaced whenever the form is shown.
    ''' </summary>
    Dim SonicAddresses As New Collection(Of AddressLabelPair)
    Dim TailsAddresses As New Collection(Of AddressLabelPair)
    Dim KnuxAddresses As New Collection(Of AddressLabelPair)
    Dim AmyAddresses As New Collection(Of AddressLabelPair)
    Dim GammaAddresses As New Collection(Of AddressLabelPair)
    Dim BigAddresses As New Collection(Of AddressLabelPair)
    Dim ObjHost As IHost

    Private Sub ActionSwitch_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ObjHost.UncheckMenuItem(Me)
        ' Cancelling a user's close and hiding keeps this one form alive for the host, so the next show
        ' rebuilds its rows from the file loaded at that time; closes for any other reason go ahead.
        e.Cancel = e.CloseReason = CloseReason.UserClosing
        Me.Hide()
    End Sub

    Private Sub Initialize(ByVal host As IHost) Implements IPlugin.Initialize
        ObjHost = host
        ' This only keeps the host and registers the menu entry; the rows are not built until the
        ' form first becomes visible.
        ObjHost.AddMenuItem("&Action Switch", Me)
    End Sub

    Private Sub Combobox_SelectedIndexChanged_S(ByVal sender As System.Windows.Forms.ComboBox, ByVal e As System.EventArgs)
        ' Index -1 means nothing is selected, which gives no byte value to write, so it is
        ' ignored.
        If sender.SelectedIndex <> -1 Then
            ' For example, picking the sixth action (index 5) in row 2 writes 5 to the byte at
            ' SonicAddresses(2).Address as passed through AdjustEU.
            ObjHost.file(ObjHost.AdjustEU(SonicAddresses(Me.TableLayoutPanel1.GetRow(sender)).Address, 80)) = sender.SelectedIndex
        End If
    End Sub

    Private Sub Combobox_SelectedIndexChanged_T(ByVal sender As System.Windows.Forms.ComboBox, ByVal e As System.EventArgs)
        If sender.SelectedIndex <> -1 Then
            ObjHost.file(ObjHost.AdjustEU(TailsAddresses(Me.TableLayoutPanel2.GetRow(sender)).Address, 80)) = sender.SelectedIndex
        End If
    End Sub

    Private Sub Combobox_SelectedIndexChanged_K(ByVal sender As System.Windows.Forms.ComboBox, ByVal e As System.EventArgs)
        If sender.SelectedIndex <> -1 Then
            ObjHost.file(ObjHost.AdjustEU(KnuxAddresses(Me.TableLayoutPanel3.GetRow(sender)).Address, 80)) = sender.SelectedIndex
        End If
    End Sub

    Private Sub Combobox_SelectedIndexChanged_A(ByVal sender As System.Windows.Forms.ComboBox, ByVal e As System.EventArgs)
        If sender.SelectedIndex <> -1 Then
            ObjHost.file(ObjHost.AdjustEU(AmyAddresses(Me.TableLayoutPanel4.GetRow(sender)).Address, 80)) = sender.SelectedIndex
        End If
    End Sub

    Private Sub Combobox_SelectedIndexChanged_E(ByVal sender As System.Windows.Forms.ComboBox, ByVal e As System.EventArgs)
        If sender.SelectedIndex <> -1 Then
            ObjHost.file(ObjHost.AdjustEU(GammaAddresses(Me.TableLayoutPanel5.GetRow(sender)).Address, 80)) = sender.SelectedIndex
        End If
    End Sub

    Private Sub Combobox_SelectedIndexChanged_B(ByVal sender As System.Windows.Forms.ComboBox, ByVal e As System.EventArgs)
        If sender.SelectedIndex <> -1 Then
            ObjHost.file(ObjHost.AdjustEU(BigAddresses(Me.TableLayoutPanel6.GetRow(sender)).Address, 80)) = sender.SelectedIndex
        End If
    End Sub

    Private Sub ActionSwitch_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        ' Rebuilding when the form becomes visible, and not when it hides, means the rows read the
        ' bytes of whatever file the host holds at that moment.
        If Me.Visible Then
            Me.SuspendLayout()
            SonicAddresses = FillPanel(Me.TableLayoutPanel1, My.Resources.SonicActionAddresses, My.Resources.SonicActionList, AddressOf Combobox_SelectedIndexChanged_S)
            TailsAddresses = FillPanel(Me.TableLayoutPanel2, My.Resources.TailsActionAddresses, My.Resources.TailsActionList, AddressOf Combobox_SelectedIndexChanged_T)
            KnuxAddresses = FillPanel(Me.TableLayoutPanel3, My.Resources.KnuxActionAddresses, My.Resources.KnuxActionList, AddressOf Combobox_SelectedIndexChanged_K)
            AmyAddresses = FillPanel(Me.TableLayoutPanel4, My.Resources.AmyActionAddresses, My.Resources.AmyActionList, AddressOf Combobox_SelectedIndexChanged_A)
            GammaAddresses = FillPanel(Me.TableLayoutPanel5, My.Resources.GammaActionAddresses, My.Resources.GammaActionList, AddressOf Combobox_SelectedIndexChanged_E)
            BigAddresses = FillPanel(Me.TableLayoutPanel6, My.Resources.BigActionAddresses, My.Resources.BigActionList, AddressOf Combobox_SelectedIndexChanged_B)
            Me.ResumeLayout()
        End If
    End Sub

    ''' <summary>
    ''' Fills one character's tab: a row per address, each a combobox of the action names that
    ''' shows the byte at that address. Returns the addresses, in row order.
    ''' </summary>
    Private Function FillPanel(ByVal Panel As TableLayoutPanel, ByVal AddressList As String, ByVal ActionList As String, ByVal Handler As EventHandler) As Collection(Of AddressLabelPair)
        Panel.SuspendLayout()
        ' Disposing a control removes it from Panel.Controls, so the loop walks from the end to
        ' keep the remaining indices valid.
        For i As Integer = Panel.Controls.Count - 1 To 0 Step -1
            Panel.Controls(i).Dispose()
        Next
        Panel.Controls.Clear()
        Dim Addresses As New Collection(Of AddressLabelPair)
        ' Each CRLF-separated line becomes one address and, below, one row.
        For Each Str As String In Split(AddressList, vbCrLf)
            Addresses.Add(New AddressLabelPair(Str))
        Next

        For x As Integer = 0 To Addresses.Count - 1
            '1 ComboBox
            Dim ComboBox As New ComboBox
            ComboBox.DropDownStyle = ComboBoxStyle.DropDownList
            ComboBox.Dock = DockStyle.Fill
            'Add names to comboboxes
            With ComboBox.Items
                ' Item n is line n of the action list, so a combobox index and the stored byte
                ' value are the same number.
                .AddRange(Split(ActionList, vbCrLf))
            End With
            'Have the combobox represent the current value of
            'the byte being overwriten
            ComboBox.SelectedIndex = ObjHost.file(ObjHost.AdjustEU(Addresses(x).Address, 80))
            ' The handler is attached only after the initial index is set, so filling the panel
            ' does not write back to the file.
            AddHandler ComboBox.SelectedIndexChanged, Handler
            ' Row x must stay equal to the index in Addresses, because the handlers look up the
            ' address with GetRow.
            Panel.Controls.Add(ComboBox, 1, x)

            '2 Label
            Dim Label As New Label
            Label.Text = Addresses(x).Label + ":"
            Label.AutoEllipsis = True
            Label.TextAlign = ContentAlignment.BottomLeft
            Label.Dock = DockStyle.Fill
            Panel.Controls.Add(Label, 0, x)
        Next
        Panel.ResumeLayout()
        Return Addresses
    End Function

End Class
