Public Class BatchHelperTests

    <Fact>
    Public Sub Firewall_Level3_RecordsNetshAndHostsLines()
        Dim form = NewForm()
        form.C_NETWORKS.Text = "Ethernet"
        form.Z_IP.Text = "192.168.1.50"
        form.Z_MASK.Text = "255.255.255.0"
        form.Z_GATEWAY.Text = "192.168.1.1"
        form.Z_DNS1.Text = "8.8.8.8"
        form.Z_DNS2.Text = "8.8.4.4"
        form.List_perso.Items.Add("blocked.example")
        form.CAMBIAR_FIREWALL(3)
        Dim log = StubLog()
        Assert.Contains("netsh interface ipv4 set address name=""Ethernet"" static 192.168.1.50 mask=255.255.255.0 gateway=192.168.1.1", log)
        Assert.Contains("netsh interface ipv4 set dns name=""Ethernet"" static 8.8.8.8 validate=no", log)
        Assert.Contains("netsh interface ipv4 add dns name=""Ethernet"" 8.8.4.4 index=2 validate=no", log)
        Assert.Contains("@echo 127.0.0.1       localhost > C:\Windows\System32\drivers\etc\hosts", log)
        Assert.Contains("@echo 127.0.0.1       blocked.example >> C:\Windows\System32\drivers\etc\hosts", log)
    End Sub

    <Fact>
    Public Sub Shutdown_K_DisablesEveryAdapter()
        Dim form = NewForm()
        form.C_NETWORKS.Items.Add("Ethernet")
        form.C_NETWORKS.Items.Add("Wi-Fi")
        form.ALERTAMAXIMASHUTDOWN("K")
        Dim log = StubLog()
        Assert.Equal(2, log.Split({"admin=disabled"}, StringSplitOptions.None).Length - 1)
        Assert.Contains("netsh interface set interface name=""Ethernet"" admin=disabled", log)
        Assert.Contains("netsh interface set interface name=""Wi-Fi"" admin=disabled", log)
        Assert.Equal(0, form.List_Comandos.Items.Count)
    End Sub

End Class
