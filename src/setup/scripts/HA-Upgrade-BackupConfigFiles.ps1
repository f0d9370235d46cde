# Backs up the configuration file of the HA node [HostName] (in [SourceFolder]) to the folder
# hanodebackup\[HostName] under the primary's install path [DestinationFolder].
$ErrorActionPreference = 'Stop'
$ProgressPreference = 'SilentlyContinue'
try {
    $BackupFolder = Join-Path (Join-Path '[DestinationFolder]' 'hanodebackup') '[HostName]'
    New-Item -ItemType Directory -Force -Path $BackupFolder | Out-Null
    Copy-Item -LiteralPath (Join-Path '[SourceFolder]' 'web.config') -Destination $BackupFolder -Force
    Write-Output 'Success'
}
catch {
    Write-Output $_.Exception.Message
}
