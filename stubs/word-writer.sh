#!/bin/sh
# Stands in for Microsoft Word, which can't be had here: LibreOffice Writer (Debian's
# libreoffice-writer) opens the .DOC notice templates instead, registered as Word would be.
#  - The .doc class: HKEY_CLASSES_ROOT\.doc names "Word.Document.8" (frmMain.CheckWord reads it).
#    Mono keeps HKEY_CLASSES_ROOT in its machine store (MONO_REGISTRY_PATH, else /etc/mono/registry),
#    one folder a key, a key's values in its values.xml.
#  - The file opener: Mono hands documents to xdg-open, so xdg-open is told to open .doc
#    (application/msword) and the RTF the templates hold with Writer.
# Run once as root before starting the program (it installs what is missing).
set -e

if ! command -v lowriter >/dev/null || ! command -v xdg-open >/dev/null; then
    apt-get update
    DEBIAN_FRONTEND=noninteractive apt-get install -y --no-install-recommends libreoffice-writer xdg-utils file
fi

key="${MONO_REGISTRY_PATH:-/etc/mono/registry}/ClassesRoot/.doc"
mkdir -p "$key"
cat > "$key/values.xml" <<'EOF'
<values>
<value name="" type="string">Word.Document.8</value>
</values>
EOF

xdg-mime default libreoffice-writer.desktop application/msword application/rtf text/rtf
