#!/bin/sh
# Stands in for the part of the Windows registry that Windows itself fills: the hardware
# description HKLM\HARDWARE\DESCRIPTION\System\CentralProcessor\N (ProcessorNameString), which
# 004 reads at its start (Form1.21.vb VerifyRegistration). Under Mono the registry is a folder of
# files and has no such key; this writes it from /proc/cpuinfo, one key per processor.
root=${MONO_REGISTRY_ROOT:-/etc/mono/registry}/LocalMachine/hardware/description/system/centralprocessor
n=0
grep '^model name' /proc/cpuinfo | sed 's/^[^:]*: *//' | while IFS= read -r name; do
  mkdir -p "$root/$n" || exit 1
  name=$(printf '%s' "$name" | sed 's/&/\&amp;/g; s/</\&lt;/g')
  printf '<values>\n<value name="ProcessorNameString"\ntype="string">%s</value>\n</values>\n' "$name" > "$root/$n/values.xml"
  n=$((n + 1))
done
