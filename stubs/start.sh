#!/bin/sh
# Starts the program with the stand-ins: the native download calls, and the update server on
# 127.0.0.1:8731 with the VersionWebFile setting pointed at it. Mono reads user settings only from
# the user's user.config (its folder is named after the SHA-1 of the program's file URL), so the
# setting is written there.
cd "$(dirname "$0")/.." || exit 1
stubs/build.sh && dotnet build -v q IEBUrlBuilder/src || exit 1
exe="$PWD/IEBUrlBuilder/src/bin/Debug/net48/IEBUrlBuilder.exe"
hash=$(printf 'file://%s' "$exe" | sha1sum | cut -c1-40)
python3 - "$HOME/.local/share/IEBUrlBuilder/IEBUrlBuilder.exe_Url_$hash/user.config" <<'PY'
import os, sys, xml.etree.ElementTree as ET
path = sys.argv[1]
os.makedirs(os.path.dirname(path), exist_ok=True)
root = ET.parse(path).getroot() if os.path.exists(path) else ET.Element("configuration")
if root.find("configSections") is None:
    system = ", System, Version=4.0.0.0, Culture=neutral, PublicKeyToken=b77a5c561934e089"
    declared = ET.SubElement(ET.SubElement(root, "configSections"), "sectionGroup", name="userSettings",
                             type="System.Configuration.UserSettingsGroup" + system)
    ET.SubElement(declared, "section", name="IEBUrlBuilder.My.MySettings",
                  type="System.Configuration.ClientSettingsSection" + system, requirePermission="false")
group = root.find("userSettings")
if group is None:
    group = ET.SubElement(root, "userSettings")
section = group.find("IEBUrlBuilder.My.MySettings")
if section is None:
    section = ET.SubElement(group, "IEBUrlBuilder.My.MySettings")
for old in section.findall("setting[@name='VersionWebFile']"):
    section.remove(old)
setting = ET.SubElement(section, "setting", name="VersionWebFile", serializeAs="String")
ET.SubElement(setting, "value").text = "http://127.0.0.1:8731/ieburlbldver.txt"
ET.ElementTree(root).write(path, encoding="utf-8", xml_declaration=True)
PY
python3 -m http.server 8731 --bind 127.0.0.1 --directory stubs/update-server >/dev/null 2>&1 &
server=$!
MONO_IOMAP=all LD_LIBRARY_PATH="$PWD/stubs" mono "$exe"
kill $server
