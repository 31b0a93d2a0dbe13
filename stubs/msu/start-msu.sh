#!/usr/bin/env bash
# Stand-in for the lab's media storage unit (MSU), which Watch2 watches and commands over SSH.
# Runs as root. Starts a local sshd (Debian openssh-server) on 127.0.0.1:22 that takes only user msu with
# the password Watch2 sends, refuses root, and only records each command it is sent, one a line, to
# $STATE/commands.log: it never runs reboot, shutdown, killall or update.sh. Makes the folder that stands
# for the unit's share (\\127.0.0.1\u02\audio is /127.0.0.1/u02/audio under MONO_IOMAP=all) and writes
# the Lab100.ecf that points Watch2 at 127.0.0.1 where Mono makes it read it. Reuses its own running sshd.
set -euo pipefail
IP=127.0.0.1
STATE=/var/lib/msu-stand-in
ECF=/PRIDELIO/Lab100/Lab100.ecf

mkdir -p "$STATE" /run/sshd "$(dirname "$ECF")" "/$IP/u02/audio/updatetemp" "/$IP/u02/audio/temp"
chmod 777 "/$IP/u02/audio/updatetemp"
printf '[MSU]\r\nTcpip=%s\r\n' "$IP" | iconv -f UTF-8 -t UTF-16 > "$ECF"

id msu >/dev/null 2>&1 || useradd -m -s /bin/sh msu
echo 'msu:SSH_PASSWORD' | chpasswd

printf '#!/bin/sh\n# Records the command the MSU stand-in was sent; never runs it.\nprintf "%%s\\n" "$SSH_ORIGINAL_COMMAND" >> %s/commands.log\n' "$STATE" > "$STATE/record"
chmod 755 "$STATE/record"
touch "$STATE/commands.log"
chown msu "$STATE/commands.log"
[ -f "$STATE/host_key" ] || ssh-keygen -q -t ed25519 -N '' -f "$STATE/host_key"

cat > "$STATE/sshd_config" <<EOF
ListenAddress $IP
Port 22
HostKey $STATE/host_key
PidFile $STATE/sshd.pid
UsePAM no
PermitRootLogin no
AllowUsers msu
PasswordAuthentication yes
KbdInteractiveAuthentication no
AuthorizedKeysFile none
DisableForwarding yes
PrintMotd no
ForceCommand $STATE/record
EOF

pid=$(cat "$STATE/sshd.pid" 2>/dev/null || true)
if [ -n "$pid" ] && tr '\0' ' ' < "/proc/$pid/cmdline" 2>/dev/null | grep -q "$STATE/sshd_config"; then
  echo "MSU stand-in already running (sshd $pid)"
  exit 0
fi
/usr/sbin/sshd -f "$STATE/sshd_config" -E "$STATE/sshd.log"
for i in $(seq 50); do
  ss -ltn | grep -q "$IP:22 " && { echo "MSU stand-in listening on $IP:22, commands go to $STATE/commands.log"; exit 0; }
  sleep 0.1
done
echo "MSU stand-in did not start: see $STATE/sshd.log" >&2
exit 1
