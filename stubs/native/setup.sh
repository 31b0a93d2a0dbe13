#!/usr/bin/env bash
# Builds the native DLL stand-ins for this machine and registers the English language table
# (HKLM Software\Pridelio\Lab\Lab100\Languages, value 1 = Lab100Eng.DLL) in Mono's registry,
# as the programs' installer would have on Windows. Mono keeps key names as lower-case folders.
set -e
make -s -C "$(dirname "$0")"
reg="${MONO_REGISTRY_PATH:-/etc/mono/registry}/LocalMachine/software/pridelio/lab/lab100/languages"
mkdir -p "$reg"
printf '<values>\n<value name="1"\ntype="string">Lab100Eng.DLL</value>\n</values>\n' > "$reg/values.xml"
