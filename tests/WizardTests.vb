Imports System.IO
Imports Microsoft.Win32
Imports OptoutMSI

Public Class WizardTests

    Private Const ProductCode As String = "{6F2D8A3C-1B4E-4C5A-9D7E-2A1B3C4D5E6F}"

    ''' <summary>
    ''' Sample.msi is expected beside the test assembly, and its Property table holds the values the
    ''' tests assert.
    ''' </summary>
    Private Shared ReadOnly Package As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Sample.msi")

    ''' <summary>
    ''' A new GUID gives each test run its own empty registry folder under the temp path.
    ''' </summary>
    Shared Sub New()
        ' Mono reads this before its first registry access: the wizard's writes stay out of the machine's store.
        Environment.SetEnvironmentVariable("MONO_REGISTRY_PATH", Path.Combine(Path.GetTempPath(), "OptoutMSI.Tests." & Guid.NewGuid().ToString("N")))
    End Sub

    <Fact>
    Public Sub GetMsiInfomation_ReadsTheSixValuesOfThePackage()
        ' Goes through the real MsiControl path, so this checks the six Property names as well as
        ' the file read.
        Dim info As MsiInfo = MsiControl.GetMsiInfomation(Package)

        Assert.Equal(ProductCode, info.ProductCode)
        Assert.Equal("Sample Product", info.ProductName)
        Assert.Equal("1033", info.ProductLanguage)
        Assert.Equal("1.2.3", info.ProductVersion)
        Assert.Equal("Sample Maker", info.Manufacturer)
        Assert.Equal("{0A1B2C3D-4E5F-4061-8273-94A5B6C7D8E9}", info.UpgradeCode)
    End Sub

    <Fact>
    Public Sub Wizard_ShowsThePickedPackageWhitelistsItAndCloses()
        Using wizard As New frmWizard()
            wizard.Show()
            ' CurrentPanel fails unless exactly one panel is on the form, so each step also checks
            ' that the old panel was removed.
            Assert.IsType(Of StartPanel)(CurrentPanel(wizard))
            AssertButtons(wizard, back:=False, [next]:=False, [end]:=True)

            ' Next stays disabled on the start panel until a package is picked.
            Pick(wizard)
            Click(wizard, "btnNext")
            Dim msiPanel As BasePanel = CurrentPanel(wizard)
            Assert.IsType(Of MsiPanel)(msiPanel)
            ' Back is on only for the middle panel, per ShowPanel's index rule.
            AssertButtons(wizard, back:=True, [next]:=True, [end]:=True)
            ' The panel's label lists each value as "Name : value"; Contains is used so order and
            ' other lines do not matter.
            Dim shown As String = msiPanel.Controls("lblMsiInfo").Text
            For Each line As String In {"ProductCode : " & ProductCode, "ProductName : Sample Product", "ProductLanguage : 1033",
                                        "ProductVersion : 1.2.3", "Manufacturer : Sample Maker", "UpgradeCode : {0A1B2C3D-4E5F-4061-8273-94A5B6C7D8E9}"}
                Assert.Contains(line, shown)
            Next

            Click(wizard, "btnNext")
            Dim endPanel As BasePanel = CurrentPanel(wizard)
            Assert.IsType(Of EndPanel)(endPanel)
            AssertButtons(wizard, back:=False, [next]:=False, [end]:=True)
            Assert.StartsWith("以上で作業は終了になります。", endPanel.Controls("lblMessage").Text)
            ' The move onto the end panel has already set SecureRepairPolicy to DWORD 2 and added
            ' the product code as a value name under SecureRepairWhitelist.
            Using key As RegistryKey = Registry.LocalMachine.OpenSubKey("SOFTWARE\Policies\Microsoft\Windows\Installer")
                Assert.Equal(2, key.GetValue("SecureRepairPolicy"))
                Assert.Equal(RegistryValueKind.DWord, key.GetValueKind("SecureRepairPolicy"))
            End Using
            Using key As RegistryKey = Registry.LocalMachine.OpenSubKey("SOFTWARE\Policies\Microsoft\Windows\Installer\SecureRepairWhitelist")
                Assert.Contains(ProductCode, key.GetValueNames())
            End Using

            ' Close disposes the form because it was shown modelessly.
            Click(wizard, "btnEnd")
            Assert.True(wizard.IsDisposed)
        End Using
    End Sub

    <Fact>
    Public Sub Back_ReturnsToTheStartPanel_WhereNextWaitsForANewPick()
        Using wizard As New frmWizard()
            wizard.Show()
            Pick(wizard)
            Click(wizard, "btnNext")

            ' Back from the package panel returns to the start panel, where Next is off again
            ' until a new pick.
            Click(wizard, "btnBack")
            Assert.IsType(Of StartPanel)(CurrentPanel(wizard))
            AssertButtons(wizard, back:=False, [next]:=False, [end]:=True)

            Pick(wizard)
            Click(wizard, "btnNext")
            Assert.IsType(Of MsiPanel)(CurrentPanel(wizard))
        End Using
    End Sub

    ''' <summary>What the 選択 button does once a package is picked in its dialog.</summary>
    Private Shared Sub Pick(ByVal wizard As frmWizard)
        ' Writes the package info straight into the panel's UserInfo and enables Next, skipping
        ' the file dialog.
        CurrentPanel(wizard).UserInfo.MsiInfomation = MsiControl.GetMsiInfomation(Package)
        wizard.AllowNext = True
    End Sub

    ''' <summary>The one panel in the wizard's controls.</summary>
    Private Shared Function CurrentPanel(ByVal wizard As frmWizard) As BasePanel
        ' Single throws when the form holds no panel or more than one.
        Return wizard.Controls.OfType(Of BasePanel)().Single()
    End Function

    Private Shared Sub Click(ByVal wizard As frmWizard, ByVal button As String)
        ' Looks the button up by its control name among the form's direct children.
        DirectCast(wizard.Controls(button), Button).PerformClick()
    End Sub

    Private Shared Sub AssertButtons(ByVal wizard As frmWizard, ByVal back As Boolean, ByVal [next] As Boolean, ByVal [end] As Boolean)
        Assert.Equal(back, wizard.AllowBack)
        Assert.Equal([next], wizard.AllowNext)
        Assert.Equal([end], wizard.AllowEnd)
    End Sub

End Class
