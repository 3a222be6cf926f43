#!/bin/bash
# Stand-in for the Windows machine the program runs on. In the folder DIR it sets up, once:
# Mono's registry with the hivelist (HKLM\SYSTEM\CurrentControlSet\Control\hivelist), the
# system drive holding the hive files (SystemDrive), the user's HOME, and win32.c built as
# libkernel32.so and libadvapi32.so. It then runs COMMAND on that machine, under xvfb-run when
# no DISPLAY is set.
# Usage: stubs/machine.sh DIR COMMAND...
set -e
stubs=$(cd "$(dirname "$0")" && pwd)
mkdir -p "$1"
m=$(cd "$1" && pwd)
shift
export MONO_REGISTRY_PATH=$m/registry HOME=$m/home SystemDrive=$m/drive MONO_IOMAP=all
export LD_LIBRARY_PATH=$m/lib${LD_LIBRARY_PATH:+:$LD_LIBRARY_PATH} PATH=$stubs:$PATH
hivelist=$MONO_REGISTRY_PATH/LocalMachine/system/currentcontrolset/control/hivelist
if [ ! -e "$hivelist/values.xml" ]; then
    mkdir -p "$hivelist" "$HOME" "$m/lib"
    v='\Device\HarddiskVolume2'
    # name, path, size in KB; an empty path, one not on a hard disk volume, one with no file
    hives=("\\REGISTRY\\MACHINE\\HARDWARE||"
        "\\REGISTRY\\MACHINE\\BCD00000000|\\Device\\HarddiskVolume1\\Boot\\BCD|"
        "\\REGISTRY\\MACHINE\\SYSTEM|$v\\Windows\\System32\\config\\SYSTEM|24"
        "\\REGISTRY\\MACHINE\\SOFTWARE|$v\\Windows\\System32\\config\\SOFTWARE|40"
        "\\REGISTRY\\MACHINE\\SECURITY|$v\\Windows\\System32\\config\\SECURITY|8"
        "\\REGISTRY\\MACHINE\\SAM|$v\\Windows\\System32\\config\\SAM|12"
        "\\REGISTRY\\MACHINE\\DRIVERS|\\SystemRoot\\System32\\config\\DRIVERS|"
        "\\REGISTRY\\USER\\.DEFAULT|$v\\Windows\\System32\\config\\DEFAULT|16"
        "\\REGISTRY\\USER\\S-1-5-21-1001|$v\\Users\\user\\NTUSER.DAT|20"
        "\\REGISTRY\\USER\\S-1-5-21-1001_Classes|$v\\Users\\user\\AppData\\Local\\Microsoft\\Windows\\UsrClass.dat|28")
    {
        echo '<values>'
        for h in "${hives[@]}"; do
            IFS='|' read -r name path kb <<< "$h"
            echo "<value name=\"$name\" type=\"string\">$path</value>"
            if [ -n "$kb" ]; then
                file=$SystemDrive$(echo "${path#"$v"}" | tr '\\' /)
                mkdir -p "$(dirname "$file")"
                head -c $((kb * 1024)) /dev/urandom > "$file"
            fi
        done
        echo '</values>'
    } > "$hivelist/values.xml"
fi
if [ ! "$m/lib/libadvapi32.so" -nt "$stubs/win32.c" ]; then
    gcc -shared -fPIC -o "$m/lib/libadvapi32.so" "$stubs/win32.c"
    ln -sf libadvapi32.so "$m/lib/libkernel32.so"
fi
[ -n "$DISPLAY" ] || set -- xvfb-run -a "$@"
exec "$@"
