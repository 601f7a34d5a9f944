#!/bin/sh
# Stand-in for the text editor that the dossier's "Open ... In Editor" actions start
# (My.Settings.EditorPath). It is started as: editor.sh +LINE "FILE" (or just "FILE").
# It opens nothing: it appends one line "file=FILE line=LINE" to the log named by the
# environment variable EDITOR_STUB_LOG, or to editor.log beside this script.
log="${EDITOR_STUB_LOG:-$(dirname "$0")/editor.log}"
line=""
case "$1" in
  +*) line="${1#+}"; shift ;;
esac
printf 'file=%s line=%s\n' "$1" "$line" >> "$log"
