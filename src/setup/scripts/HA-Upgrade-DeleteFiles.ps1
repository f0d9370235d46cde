# Deletes the old files of the HA node in its install path [SourceFolder], leaving the folder itself.
$ErrorActionPreference = 'Stop'
$ProgressPreference = 'SilentlyContinue'
try {
    Get-ChildItem -LiteralPath '[SourceFolder]' -Force | Remove-Item -Recurse -Force
    Write-Output 'Success'
}
catch {
    Write-Output $_.Exception.Message
}
