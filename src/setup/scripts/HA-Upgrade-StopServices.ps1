# Stops the web services of the HA node [HostName], through PowerShell remoting with the upgrade account.
$ErrorActionPreference = 'Stop'
try {
    $Password = ConvertTo-SecureString '[PrivilegedAccountPassword]' -AsPlainText -Force
    $Credential = New-Object System.Management.Automation.PSCredential('[PrivilegedAccountUserName]', $Password)
    Invoke-Command -ComputerName '[HostName]' -Credential $Credential -ScriptBlock { Stop-Service -Name 'W3SVC' -Force }
    Write-Output 'Success'
}
catch {
    Write-Output $_.Exception.Message
}
