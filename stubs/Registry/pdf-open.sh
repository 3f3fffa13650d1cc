#!/usr/bin/env bash
# Stand-in for the host's setup, not the program's: the ".pdf" file association that Windows keeps in
# HKEY_CLASSES_ROOT. Under Mono that hive is a folder of Mono's own registry (the machine store, which
# MONO_REGISTRY_PATH moves). This registers ".pdf" -> pdffile -> shell\open\command = xdg-open "%1" there,
# so that MakeFileOpen (src/modOpenFile.vb) finds it and starts xdg-open with Shell (Hilfe, AGB).
#   MONO_REGISTRY_PATH="$HOME/.mono/registry" bash stubs/Registry/pdf-open.sh
# The default is the current user's store ~/.mono/registry; start the program with the same MONO_REGISTRY_PATH.
set -e
store="${MONO_REGISTRY_PATH:-$HOME/.mono/registry}/ClassesRoot"
key() {
  mkdir -p "$store/$1"
  printf '<values>\n<value name=""\ntype="string">%s</value>\n</values>\n' "$2" >"$store/$1/values.xml"
}
key .pdf pdffile
key pdffile/shell/open/command 'xdg-open &quot;%1&quot;'
