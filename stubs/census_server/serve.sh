#!/usr/bin/env bash
# Stand-in for the Census Bureau's server, which can't be reached here. It lays out the sample
# state's Summary File data (tests/data/sf, Delaware) as zips in the server's layout,
# Summary_File_<n>/Delaware/<name>_uf<n>.zip, and serves them on 127.0.0.1 (port $1, 8000 by
# default) with Python's own http.server until it is stopped.
set -euo pipefail
sample=$(cd "$(dirname "$0")/../../tests/data/sf" && pwd)
site=$(mktemp -d)
for f in "$sample"/*.uf?; do
  n=${f##*.uf}; name=$(basename "$f" ".uf$n")
  mkdir -p "$site/Summary_File_$n/Delaware"
  (cd "$sample" && python3 -m zipfile -c "$site/Summary_File_$n/Delaware/${name}_uf$n.zip" "$name.uf$n")
done
cd "$site" && exec python3 -m http.server "${1:-8000}" --bind 127.0.0.1
