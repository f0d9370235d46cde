# Stand-in for the HA node's Windows host: PowerShell remoting to it and its Windows services.
# pwsh here has no WSMan remoting and no *-Service cmdlets; this profile (loaded when XDG_CONFIG_HOME is
# this folder's parent, as the start command and the tests set it) puts these functions before them.
# This machine stands in for the node: Invoke-Command runs the block here, and each service's state
# (Running or Stopped) is kept in a file under $env:TMPDIR (or /tmp)/ha-node-services.

$HANodeServices = Join-Path ([System.IO.Path]::GetTempPath()) 'ha-node-services'

function Invoke-Command {
    param([string[]]$ComputerName, [pscredential]$Credential, [scriptblock]$ScriptBlock, [object[]]$ArgumentList)
    & $ScriptBlock @ArgumentList
}

function Set-HANodeServiceStatus([string[]]$Name, [string]$Status) {
    New-Item -ItemType Directory -Force -Path $HANodeServices | Out-Null
    foreach ($Service in $Name) { Set-Content -Path (Join-Path $HANodeServices $Service) -Value $Status }
}

function Stop-Service {
    param([Parameter(Mandatory)][string[]]$Name, [switch]$Force)
    Set-HANodeServiceStatus $Name 'Stopped'
}

function Start-Service {
    param([Parameter(Mandatory)][string[]]$Name)
    Set-HANodeServiceStatus $Name 'Running'
}
