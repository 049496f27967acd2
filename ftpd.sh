#!/usr/bin/env bash
# Starts Debian's pure-ftpd on 127.0.0.1:2121 with the account demo/demo, unless a server
# already answers there. FTP_ROOT is the account's folder (default /srv/freeftp). -D lists the
# "." and ".." entries, as the servers that the program was written for do.
FTP_ROOT=${FTP_ROOT:-/srv/freeftp}
if (exec 3<>/dev/tcp/127.0.0.1/2121) 2>/dev/null; then exit 0; fi
id demo >/dev/null 2>&1 || useradd -M -d "$FTP_ROOT" -s /bin/bash demo
echo demo:demo | chpasswd
mkdir -p "$FTP_ROOT"
chown demo "$FTP_ROOT"
pure-ftpd -S 127.0.0.1,2121 -l unix -E -A -j -D -B
for i in $(seq 50); do
  (exec 3<>/dev/tcp/127.0.0.1/2121) 2>/dev/null && exit 0
  sleep 0.1
done
echo "pure-ftpd did not start" >&2
exit 1
