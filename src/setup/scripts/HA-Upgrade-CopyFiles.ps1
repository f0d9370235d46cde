# Copies the primary's files from its install path [SourceFolder] to the HA node's install path
# [DestinationFolder], leaving out the folder of configuration backups.
$ErrorActionPreference = 'Stop'
$ProgressPreference = 'SilentlyContinue'
try {
    Get-ChildItem -LiteralPath '[SourceFolder]' -Force | Where-Object { $_.Name -ne 'hanodebackup' } |
        Copy-Item -Destination '[DestinationFolder]' -Recurse -Force
    Write-Output 'Success'
}
catch {
    Write-Output $_.Exception.Message
}
