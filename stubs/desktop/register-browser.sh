#!/bin/sh
# Enters the browser stand-in (desktop/browser.exe) as the HTTP open command in Mono's registry,
# only where no browser is entered yet. The program lowercases the path it reads, so the path of
# this folder must be all lowercase.
dir="$(cd "$(dirname "$0")" && pwd)"
cat > /tmp/arealbudget-register-browser.cs <<CS
var k = Microsoft.Win32.Registry.ClassesRoot.OpenSubKey("HTTP\\\\shell\\\\open\\\\command");
if (k == null || k.GetValue(null) == null) {
  k = Microsoft.Win32.Registry.ClassesRoot.CreateSubKey("HTTP\\\\shell\\\\open\\\\command");
  k.SetValue(null, "\\"$dir/browser.exe\\" \\"%1\\"");
}
k.Close();
CS
csharp /tmp/arealbudget-register-browser.cs
rm -f /tmp/arealbudget-register-browser.cs
