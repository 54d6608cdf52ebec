#!/bin/sh
# Writes the page's view text ($1) as a Win32 .res file ($2): an empty entry, then one
# resource of type 0xEBB, id 101, language 0 (the string resource the page class reads).
n=$(wc -c < "$1")
{
  printf '\0\0\0\0\040\0\0\0\377\377\0\0\377\377\0\0\0\0\0\0\0\0\0\0\0\0\0\0\0\0\0\0'
  printf "$(printf '\\%o\\%o\\%o\\%o' $((n & 255)) $((n >> 8 & 255)) $((n >> 16 & 255)) $((n >> 24 & 255)))"
  printf '\040\0\0\0\377\377\273\016\377\377\145\0\0\0\0\0\060\0\0\0\0\0\0\0\0\0\0\0'
  cat "$1"
} > "$2"
