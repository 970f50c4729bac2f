#!/usr/bin/env bash
# Packs the page's string resource. $1 holds its slices, each begun by a line "@@@slice <offset>" (the line break
# before a marker is not part of a slice); each slice is padded with spaces to the next offset, the last to 50228
# bytes, and the build fails when one is longer than its slot. The spaces go before the slice's last line break,
# since a slice may end inside a string that the page completes with a session value. $2 gets a Win32 .res file: an empty entry, then
# the data as resource type 0xEBB, name 101, language 0, which TemplateControl.ReadStringResource reads.
set -euo pipefail
export LC_ALL=C
data=$(mktemp)
trap 'rm -f "$data"' EXIT
awk -v total=50228 '
    /^@@@slice [0-9]+$/ { n++; off[n] = $2 + 0; text[n] = ""; first = 1; next }
    { text[n] = text[n] (first ? "" : "\n") $0; first = 0 }
    END {
        off[n + 1] = total
        for (i = 1; i <= n; i++) {
            pad = off[i + 1] - off[i] - length(text[i])
            if (pad < 0) { printf "slice at %d is %d bytes longer than its slot\n", off[i], -pad > "/dev/stderr"; exit 1 }
            cut = match(text[i], /\n[^\n]*$/) ? RSTART - 1 : length(text[i])
            printf "%s%" pad "s%s", substr(text[i], 1, cut), "", substr(text[i], cut + 1)
        }
    }' "$1" > "$data"
size=$(stat -c %s "$data")
[ "$size" -eq 50228 ] || { echo "string resource is $size bytes, not 50228" >&2; exit 1; }
le32() { printf '\\x%02x\\x%02x\\x%02x\\x%02x' $(($1 & 255)) $(($1 >> 8 & 255)) $(($1 >> 16 & 255)) $(($1 >> 24 & 255)); }
mkdir -p "$(dirname "$2")"
{
    printf '\0\0\0\0\x20\0\0\0\xff\xff\0\0\xff\xff\0\0\0\0\0\0\0\0\0\0\0\0\0\0\0\0\0\0'
    printf "$(le32 "$size")"'\x20\0\0\0\xff\xff\xbb\x0e\xff\xff\x65\0\0\0\0\0\x30\0\0\0\0\0\0\0\0\0\0\0'
    cat "$data"
    head -c $(((4 - size % 4) % 4)) /dev/zero
} > "$2"
