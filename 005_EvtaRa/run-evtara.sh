#!/usr/bin/env bash
# Starts EvtaRa under Mono. First the install step an installer would do: the registry key
# HKLM\SOFTWARE\Privilia\EvtaRa\1.3.3 with Language = English, in Mono's registry store.
# Run it under a display (or `xvfb-run -a`) after `dotnet build`.
set -e
here=$(cd "$(dirname "$0")" && pwd)
out="$here/src/bin/Debug/net48"
csharp -e 'var k = Microsoft.Win32.Registry.LocalMachine.CreateSubKey(@"SOFTWARE\Privilia\EvtaRa\1.3.3"); if (k.GetValue("Language") == null) k.SetValue("Language", "English"); k.Close();' >/dev/null
cd "$out"
MONO_IOMAP=all exec mono EvtaRa.exe "$@"
