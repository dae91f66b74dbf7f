#!/bin/sh
# Sets the registry values (Mono's, under $HOME/.mono/registry) that the setup programs read, for sample.sh's <dir>:
# 002: the Saksbehandler database folder and the users' database (upper-cased by 002, so named relative to the folder
# 002 starts from); 003: the Access edition and LastRunPath, the folder of TELSALIA.INI.
# Usage: sample-registry.sh <dir>
set -e
dir=$(cd "$1" && pwd) && k='HKEY_CURRENT_USER\Software\Fenlatia Data AS\TelsaLia'
csharp -e "Microsoft.Win32.Registry.SetValue(@\"$k Saksbehandler\\Settings\", \"Provider\", \"Microsoft.Jet.OLEDB.4.0\");
Microsoft.Win32.Registry.SetValue(@\"$k Saksbehandler\\Settings\", \"Datasource\", \"$dir\");
Microsoft.Win32.Registry.SetValue(@\"$k Login Manager\\Settings\", \"DNS\", \"Provider=Microsoft.Jet.OLEDB.4.0;Data Source=BRUKERE.MDB\");
Microsoft.Win32.Registry.SetValue(@\"$k Worship\\Settings\\Databases\", \"ConnectTo\", \"Access\");
Microsoft.Win32.Registry.SetValue(@\"$k Worship\", \"LastRunPath\", \"$dir/\");"
