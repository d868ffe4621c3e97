#!/bin/sh
# Setup of the Outlook stand-in: registers OUTLOOK.EXE under HKLM App Paths in Mono's own registry,
# the key by which the suite's calendar sync sees that Outlook is installed. MONO_REGISTRY_PATH,
# when set, names the registry folder, as it does for the programs.
exec csharp -e 'var k = Microsoft.Win32.Registry.LocalMachine.CreateSubKey(@"SOFTWARE\Microsoft\Windows\CurrentVersion\App Paths\OUTLOOK.EXE"); k.SetValue("", "OUTLOOK.EXE"); k.Close();'
