# Prints the production collections as line pairs: the name, then the collection ID.
# Rule: build collections are those whose name begins "Build"; every other device collection is a production one.
param($Site, $SiteServer)
try {
    Import-Module ConfigurationManager -ErrorAction Stop
    if (-not $Site -or (Get-PSDrive -Name $Site -ErrorAction SilentlyContinue).Description -ne $SiteServer) { throw "Cannot connect to site '$Site' on '$SiteServer'." }
    Set-Location "$($Site):"
    Get-CMDeviceCollection | Where-Object Name -notlike 'Build*' | ForEach-Object { $_.Name; $_.CollectionID }
} catch { Write-Output "Error: $($_.Exception.Message)" }
