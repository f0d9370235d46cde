# Restores the configuration file of the HA node [HostName], backed up under the primary's install path
# [SourceFolder], into the node's install path [DestinationFolder], then removes the backup.
$ErrorActionPreference = 'Stop'
$ProgressPreference = 'SilentlyContinue'
try {
    $BackupFolder = Join-Path (Join-Path '[SourceFolder]' 'hanodebackup') '[HostName]'
    Copy-Item -LiteralPath (Join-Path $BackupFolder 'web.config') -Destination '[DestinationFolder]' -Force
    Remove-Item -LiteralPath $BackupFolder -Recurse -Force
    Write-Output 'Success'
}
catch {
    Write-Output $_.Exception.Message
}
