# Sourced by the README's commands: puts stubs/chrome on PATH under both names that
# Mono's Shell looks for when the program runs C:\Program Files (x86)\...\chrome.exe.
bin="${TMPDIR:-/tmp}/tornefen-stubs"
exe='C:/Program Files (x86)/Google/Chrome/Application/chrome.exe'
mkdir -p "$bin/$(dirname "$exe")"
ln -sf "$PWD/stubs/chrome" "$bin/$exe"
ln -sf "$PWD/stubs/chrome" "$bin/$(echo "$exe" | tr / '\\')"
export PATH="$bin:$PATH"
