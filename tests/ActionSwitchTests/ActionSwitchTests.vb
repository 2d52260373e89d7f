Imports System.IO
Imports System.Resources
Imports Xunit

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' The Action Switch as the example host starts it, on a temporary file.
''' </summary>
Public Class ActionSwitchTests
    Implements IDisposable

    ''' <summary>
    ''' The order matters: index n selects the panel "TableLayoutPanel(n+1)" in Panel and sets the
    ''' seeded byte n + x.
    ''' </summary>
    Shared ReadOnly Characters() As String = {"Sonic", "Tails", "Knux", "Amy", "Gamma", "Big"}
    ''' <summary>
    ''' GetTempFileName creates an empty file; the constructor overwrites it and Dispose deletes it.
    ''' </summary>
    ReadOnly Path As String = System.IO.Path.GetTempFileName()
    ReadOnly Host As Host.Host
    ReadOnly Form As ActionSwitch.ActionSwitch
    ReadOnly Item As ToolStripMenuItem

    Public Sub New()
        ' The upper bound makes &H520001 bytes, so any resource address up to &H520000 can be
        ' seeded; a larger one throws.
        Dim bytes(&H520000) As Byte
        ' Row x of character n holds action (n + x) of its list.
        For n As Integer = 0 To 5
            Dim addresses() As String = Resource(Characters(n) + "ActionAddresses")
            For x As Integer = 0 To addresses.Length - 1
                ' Taking Mod of the list length keeps every seeded byte a valid action index, e.g.
                ' n=2, x=3 with 4 actions gives 5 Mod 4 = 1.
                bytes(Convert.ToInt32(addresses(x).Split("|"c)(0), 16)) = (n + x) Mod Resource(Characters(n) + "ActionList").Length
            Next
        Next
        File.WriteAllBytes(Path, bytes)
        Host = New Host.Host(Path, False)
        Form = Host.Plugins(1)
        Item = CType(Host.MainMenuStrip.Items(1), ToolStripMenuItem).DropDownItems(1)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The form and the host are disposed before the file is deleted.
        Form.Dispose()
        Host.Dispose()
        File.Delete(Path)
    End Sub

    Shared Function Resource(ByVal name As String) As String()
        Dim text As String = New ResourceManager("ActionSwitch.Resources", GetType(ActionSwitch.ActionSwitch).Assembly).GetString(name)
        ' Splitting only on CRLF means the resource texts must use CRLF line breaks, or each text
        ' comes back as one element.
        Return text.Split(New String() {vbCrLf}, StringSplitOptions.None)
    End Function

    Function Panel(ByVal n As Integer) As TableLayoutPanel
        ' The search is recursive; indexing (0) throws if no panel has that name.
        Return Form.Controls.Find("TableLayoutPanel" & (n + 1), True)(0)
    End Function

    <Fact>
    Public Sub InitializeAddsMenuItem()
        Assert.Equal("&Action Switch", Item.Text)
        Assert.False(Item.Checked)
        Assert.False(Form.Visible)
    End Sub

    <Fact>
    Public Sub ShowingFillsAllSixTabsFromTheFile()
        Item.PerformClick()

        Assert.True(Item.Checked)
        For n As Integer = 0 To 5
            Dim addresses() As String = Resource(Characters(n) + "ActionAddresses")
            Dim actions() As String = Resource(Characters(n) + "ActionList")
            For x As Integer = 0 To addresses.Length - 1
                ' Column 0 shows the label followed by a colon, and column 1 holds a combo box
                ' listing every action in resource order.
                Assert.Equal(addresses(x).Split("|"c)(1) + ":", Panel(n).GetControlFromPosition(0, x).Text)
                Dim box As ComboBox = Panel(n).GetControlFromPosition(1, x)
                Assert.Equal(actions, box.Items.Cast(Of String)())
                Assert.Equal((n + x) Mod actions.Length, box.SelectedIndex)
            Next
            ' An empty cell after the last row shows no extra rows were added.
            Assert.Null(Panel(n).GetControlFromPosition(1, addresses.Length))
        Next
    End Sub

    <Fact>
    Public Sub ChoosingAnActionWritesItsIndex()
        Item.PerformClick()
        For n As Integer = 0 To 5
            ' Each character's second address is used, so every address list needs at least two
            ' lines.
            Dim address As Integer = Convert.ToInt32(Resource(Characters(n) + "ActionAddresses")(1).Split("|"c)(0), 16)
            Dim box As ComboBox = Panel(n).GetControlFromPosition(1, 1)

            ' Index 4 requires at least five actions per character.
            box.SelectedIndex = 4
            Assert.Equal(4, Host.file(address))
            ' Clearing the selection leaves the byte as it was.
            box.SelectedIndex = -1
            Assert.Equal(4, Host.file(address))
        Next
    End Sub

    <Fact>
    Public Sub ClosingHidesAndUnchecks()
        Item.PerformClick()

        ' Close hides the form instead of disposing it and unchecks the menu item.
        Form.Close()

        Assert.False(Form.Visible)
        Assert.False(Form.IsDisposed)
        Assert.False(Item.Checked)
    End Sub
End Class
