#!/bin/sh
# Stands in for the live servers and the Windows set-up the VB host program expects: points the
# server names at this machine (/etc/hosts), makes Mono trust a fresh self-signed certificate,
# writes the .NET Framework InstallRoot registry value that 065 modMain checks, makes the Desktop
# folder that Mono's file dialogs open in, then starts serve.py in the background and prints its
# PID (stop it with: kill PID).
set -e
HERE=$(cd "$(dirname "$0")" && pwd)
RUN="$(cd "$HERE/../.." && pwd)/run"
SUDO=; [ "$(id -u)" = 0 ] || SUDO=sudo
HOSTS=$(python3 "$HERE/serve.py" --hosts)
MARK="# synergy stand-in servers"
mkdir -p "$RUN"

# Host names -> 127.0.0.1 (one marked line, replaced on every run; cp keeps the file in place).
{ grep -v "$MARK" /etc/hosts; echo "127.0.0.1 $HOSTS $MARK"; } > "$RUN/hosts"
$SUDO cp "$RUN/hosts" /etc/hosts

# Self-signed certificate for all names in a temp folder (serve.py deletes it once loaded);
# Mono's user trust stores (legacy certs/ and BTLS new-certs/) get it in place of the last one.
CERT=$(mktemp -d)
SAN=$(printf 'DNS:%s,' $HOSTS)
openssl req -x509 -newkey rsa:2048 -nodes -days 30 -subj "/CN=Synergy stand-in servers" \
  -addext "subjectAltName=${SAN%,}" -keyout "$CERT/key.pem" -out "$CERT/cert.pem" 2>/dev/null
for f in "$HOME"/.config/.mono/certs/Trust/*.cer "$HOME"/.config/.mono/new-certs/Trust/*.0; do
  { openssl x509 -inform der -in "$f" -noout -subject || openssl x509 -in "$f" -noout -subject; } 2>/dev/null \
    | grep -q "Synergy stand-in" && rm -f "$f"
done
cert-sync --quiet --user "$CERT/cert.pem"

# HKLM\Software\Microsoft\.NETFramework InstallRoot -> run/dotnet holding v4.0.30319\{mscorrc,
# System.Design,System.Web}.dll (Mono has no mscorrc.dll: an empty file stands in for it).
FW="$RUN/dotnet/v4.0.30319"
mkdir -p "$FW"
touch "$FW/mscorrc.dll"
ln -sf /usr/lib/mono/4.5/System.Design.dll /usr/lib/mono/4.5/System.Web.dll "$FW/"
KEY="${MONO_REGISTRY_PATH:-/etc/mono/registry}/LocalMachine/software/microsoft/.netframework"
$SUDO mkdir -p "$KEY"
printf '<values>\n<value name="InstallRoot"\ntype="string">%s</value>\n</values>\n' "$RUN/dotnet" \
  | $SUDO tee "$KEY/values.xml" >/dev/null

# Windows Explorer, which programs start to show a folder: a stand-in on the PATH.
$SUDO install -m 755 "$HERE/../Explorer/explorer.exe" /usr/local/bin/explorer.exe

# The user's Desktop folder, where Mono's file dialogs open (without it they refuse every file).
mkdir -p "$HOME/Desktop"

$SUDO nohup python3 "$HERE/serve.py" "$CERT" > "$RUN/servers.log" 2>&1 &
PID=$!
for i in 1 2 3 4 5 6 7 8 9 10; do
  curl -sfo /dev/null https://updates.example/SynergyVersion.xml -k && break
  sleep 0.5
done
echo $PID
