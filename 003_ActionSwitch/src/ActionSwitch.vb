Imports System.Collections.ObjectModel
Imports PluginSystem
''' <summary>
''' This is a plugin form that edits action bytes, one tab per character.
''' </summary>
Public Class ActionSwitch
    Implements IPlugin
    Dim SonicAddresses As New Collection(Of AddressLabelPair)
    Dim TailsAddresses As New Collection(Of AddressLabelPair)
    Dim KnuxAddresses As New Collection(Of AddressLabelPair)
    Dim AmyAddresses As New Collection(Of AddressLabelPair)
    Dim GammaAddresses As New Collection(Of AddressLabelPair)
    Dim BigAddresses As New Collection(Of AddressLabelPair)
    Dim ObjHost As IHost

    Private Sub ActionSwitch_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ObjHost.UncheckMenuItem(Me)
        ' Cancelling the close and hiding keeps this one form alive for the host, so the next show
        ' rebuilds its rows from the file loaded at that time.
        e.Cancel = True
        Me.Hide()
    End Sub

    Private Sub Initialize(ByVal host As IHost) Implements IPlugin.Initialize
        ObjHost = host
        ' The host shows this form from the menu item it adds here.
        ObjHost.AddMenuItem("&Action Switch", Me)
    End Sub

    Private Sub Combobox_SelectedIndexChanged_S(ByVal sender As System.Windows.Forms.ComboBox, ByVal e As System.EventArgs)
        ' A SelectedIndex of -1 means no item is selected, so nothing is written.
        If sender.SelectedIndex <> -1 Then
            ' A box's row in the panel is its index into SonicAddresses, and its SelectedIndex is
            ' the byte written at that address after AdjustEU maps it for the region.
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
        If Me.Visible Then
            Me.SuspendLayout()

            Me.TableLayoutPanel1.SuspendLayout()
            ' The rows are rebuilt on each show, so every box reflects the file as it is now.
            Me.TableLayoutPanel1.Controls.Clear()
            SonicAddresses = New Collection(Of AddressLabelPair)
            ' Each line of the resource gives one address and label, and becomes one row.
            For Each Str As String In Split(My.Resources.SonicActionAddresses, vbCrLf)
                SonicAddresses.Add(New AddressLabelPair(Str))
            Next

            For x As Integer = 0 To SonicAddresses.Count - 1
                '1 ComboBox
                Dim ComboBox As New ComboBox
                ComboBox.DropDownStyle = ComboBoxStyle.DropDownList
                ComboBox.Dock = DockStyle.Fill
                'Add names to comboboxes
                With ComboBox.Items
                    ' An item's position is the byte value it stands for, so this list must keep
                    ' that order and have an entry for every byte found at these addresses.
                    .AddRange(Split(My.Resources.SonicActionList, vbCrLf))
                End With
                'Have the combobox represent the current value of
                'the byte being overwriten
                ComboBox.SelectedIndex = ObjHost.file(ObjHost.AdjustEU(SonicAddresses(x).Address, 80))
                ' The handler is attached only after the starting selection is set, so showing the
                ' file's current byte does not write it back.
                AddHandler ComboBox.SelectedIndexChanged, AddressOf Combobox_SelectedIndexChanged_S
                ' The combobox goes in row x, column 1, so GetRow in the handler returns the index
                ' of its address.
                Me.TableLayoutPanel1.Controls.Add(ComboBox, 1, x)

                '2 Label
                Dim Label As New Label
                Label.Text = SonicAddresses(x).Label + ":"
                Label.AutoEllipsis = True
                Label.TextAlign = ContentAlignment.BottomLeft
                Label.Dock = DockStyle.Fill
                Me.TableLayoutPanel1.Controls.Add(Label, 0, x)
            Next
            Me.TableLayoutPanel1.ResumeLayout()

            Me.TableLayoutPanel2.SuspendLayout()
            Me.TableLayoutPanel2.Controls.Clear()
            TailsAddresses = New Collection(Of AddressLabelPair)
            For Each Str As String In Split(My.Resources.TailsActionAddresses, vbCrLf)
                TailsAddresses.Add(New AddressLabelPair(Str))
            Next

            For x As Integer = 0 To TailsAddresses.Count - 1
                '1 ComboBox
                Dim ComboBox As New ComboBox
                ComboBox.DropDownStyle = ComboBoxStyle.DropDownList
                ComboBox.Dock = DockStyle.Fill
                'Add names to comboboxes
                With ComboBox.Items
                    .AddRange(Split(My.Resources.TailsActionList, vbCrLf))
                End With
                'Have the combobox represent the current value of
                'the byte being overwriten
                ComboBox.SelectedIndex = ObjHost.file(ObjHost.AdjustEU(TailsAddresses(x).Address, 80))
                AddHandler ComboBox.SelectedIndexChanged, AddressOf Combobox_SelectedIndexChanged_T
                Me.TableLayoutPanel2.Controls.Add(ComboBox, 1, x)

                '2 Label
                Dim Label As New Label
                Label.Text = TailsAddresses(x).Label + ":"
                Label.AutoEllipsis = True
                Label.TextAlign = ContentAlignment.BottomLeft
                Label.Dock = DockStyle.Fill
                Me.TableLayoutPanel2.Controls.Add(Label, 0, x)
            Next
            Me.TableLayoutPanel2.ResumeLayout()

            Me.TableLayoutPanel3.SuspendLayout()
            Me.TableLayoutPanel3.Controls.Clear()
            KnuxAddresses = New Collection(Of AddressLabelPair)
            For Each Str As String In Split(My.Resources.KnuxActionAddresses, vbCrLf)
                KnuxAddresses.Add(New AddressLabelPair(Str))
            Next

            For x As Integer = 0 To KnuxAddresses.Count - 1
                '1 ComboBox
                Dim ComboBox As New ComboBox
                ComboBox.DropDownStyle = ComboBoxStyle.DropDownList
                ComboBox.Dock = DockStyle.Fill
                'Add names to comboboxes
                With ComboBox.Items
                    .AddRange(Split(My.Resources.KnuxActionList, vbCrLf))
                End With
                'Have the combobox represent the current value of
                'the byte being overwriten
                ComboBox.SelectedIndex = ObjHost.file(ObjHost.AdjustEU(KnuxAddresses(x).Address, 80))
                AddHandler ComboBox.SelectedIndexChanged, AddressOf Combobox_SelectedIndexChanged_K
                Me.TableLayoutPanel3.Controls.Add(ComboBox, 1, x)

                '2 Label
                Dim Label As New Label
                Label.Text = KnuxAddresses(x).Label + ":"
                Label.AutoEllipsis = True
                Label.TextAlign = ContentAlignment.BottomLeft
                Label.Dock = DockStyle.Fill
                Me.TableLayoutPanel3.Controls.Add(Label, 0, x)
            Next
            Me.TableLayoutPanel3.ResumeLayout()

            Me.TableLayoutPanel4.SuspendLayout()
            Me.TableLayoutPanel4.Controls.Clear()
            AmyAddresses = New Collection(Of AddressLabelPair)
            For Each Str As String In Split(My.Resources.AmyActionAddresses, vbCrLf)
                AmyAddresses.Add(New AddressLabelPair(Str))
            Next

            For x As Integer = 0 To AmyAddresses.Count - 1
                '1 ComboBox
                Dim ComboBox As New ComboBox
                ComboBox.DropDownStyle = ComboBoxStyle.DropDownList
                ComboBox.Dock = DockStyle.Fill
                'Add names to comboboxes
                With ComboBox.Items
                    .AddRange(Split(My.Resources.AmyActionList, vbCrLf))
                End With
                'Have the combobox represent the current value of
                'the byte being overwriten
                ComboBox.SelectedIndex = ObjHost.file(ObjHost.AdjustEU(AmyAddresses(x).Address, 80))
                AddHandler ComboBox.SelectedIndexChanged, AddressOf Combobox_SelectedIndexChanged_A
                Me.TableLayoutPanel4.Controls.Add(ComboBox, 1, x)

                '2 Label
                Dim Label As New Label
                Label.Text = AmyAddresses(x).Label + ":"
                Label.AutoEllipsis = True
                Label.TextAlign = ContentAlignment.BottomLeft
                Label.Dock = DockStyle.Fill
                Me.TableLayoutPanel4.Controls.Add(Label, 0, x)
            Next
            Me.TableLayoutPanel4.ResumeLayout()

            Me.TableLayoutPanel5.SuspendLayout()
            Me.TableLayoutPanel5.Controls.Clear()
            GammaAddresses = New Collection(Of AddressLabelPair)
            For Each Str As String In Split(My.Resources.GammaActionAddresses, vbCrLf)
                GammaAddresses.Add(New AddressLabelPair(Str))
            Next

            For x As Integer = 0 To GammaAddresses.Count - 1
                '1 ComboBox
                Dim ComboBox As New ComboBox
                ComboBox.DropDownStyle = ComboBoxStyle.DropDownList
                ComboBox.Dock = DockStyle.Fill
                'Add names to comboboxes
                With ComboBox.Items
                    .AddRange(Split(My.Resources.GammaActionList, vbCrLf))
                End With
                'Have the combobox represent the current value of
                'the byte being overwriten
                ComboBox.SelectedIndex = ObjHost.file(ObjHost.AdjustEU(GammaAddresses(x).Address, 80))
                AddHandler ComboBox.SelectedIndexChanged, AddressOf Combobox_SelectedIndexChanged_E
                Me.TableLayoutPanel5.Controls.Add(ComboBox, 1, x)

                '2 Label
                Dim Label As New Label
                Label.Text = GammaAddresses(x).Label + ":"
                Label.AutoEllipsis = True
                Label.TextAlign = ContentAlignment.BottomLeft
                Label.Dock = DockStyle.Fill
                Me.TableLayoutPanel5.Controls.Add(Label, 0, x)
            Next
            Me.TableLayoutPanel5.ResumeLayout()

            Me.TableLayoutPanel6.SuspendLayout()
            Me.TableLayoutPanel6.Controls.Clear()
            BigAddresses = New Collection(Of AddressLabelPair)
            For Each Str As String In Split(My.Resources.BigActionAddresses, vbCrLf)
                BigAddresses.Add(New AddressLabelPair(Str))
            Next

            For x As Integer = 0 To BigAddresses.Count - 1
                '1 ComboBox
                Dim ComboBox As New ComboBox
                ComboBox.DropDownStyle = ComboBoxStyle.DropDownList
                ComboBox.Dock = DockStyle.Fill
                'Add names to comboboxes
                With ComboBox.Items
                    .AddRange(Split(My.Resources.BigActionList, vbCrLf))
                End With
                'Have the combobox represent the current value of
                'the byte being overwriten
                ComboBox.SelectedIndex = ObjHost.file(ObjHost.AdjustEU(BigAddresses(x).Address, 80))
                AddHandler ComboBox.SelectedIndexChanged, AddressOf Combobox_SelectedIndexChanged_B
                Me.TableLayoutPanel6.Controls.Add(ComboBox, 1, x)

                '2 Label
                Dim Label As New Label
                Label.Text = BigAddresses(x).Label + ":"
                Label.AutoEllipsis = True
                Label.TextAlign = ContentAlignment.BottomLeft
                Label.Dock = DockStyle.Fill
                Me.TableLayoutPanel6.Controls.Add(Label, 0, x)
            Next
            Me.TableLayoutPanel6.ResumeLayout()
            Me.ResumeLayout()
        End If
    End Sub

End Class
