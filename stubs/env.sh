# Sourced by stubs/start and tests/run: builds the kernel32 stand-in and sets the environment
# that stands in for Windows under Mono. $STATE is the folder kept from one start to the next
# like one machine's disk: the registry, the system folder and the log of the stand-ins. Its path
# is lower case: the programs lower-case the system folder's path, as Windows' file system allows.
stubs=$(cd "$(dirname "${BASH_SOURCE[0]}")" && pwd)
mkdir -p "$STATE/lib"
if [ ! -e "$STATE/lib/libkernel32.so" ] || [ "$stubs/kernel32/kernel32.c" -nt "$STATE/lib/libkernel32.so" ]; then
    gcc -shared -fPIC -O2 -o "$STATE/lib/libkernel32.so" "$stubs/kernel32/kernel32.c" -ldl
fi
# Keys Windows has that the programs open; Mono's registry keeps each key as a lower-case folder.
for key in software/microsoft/windows/currentversion software/wow6432node/microsoft/windows/currentversion; do
    mkdir -p "$STATE/registry/LocalMachine/$key/run" "$STATE/registry/LocalMachine/$key/policies/system"
done
mkdir -p "$STATE/windows/system32"
if [ "$(uname -m)" = x86_64 ]; then mkdir -p "$STATE/windows/SysWOW64"; fi
export LD_PRELOAD="$STATE/lib/libkernel32.so${LD_PRELOAD:+:$LD_PRELOAD}"
export LD_LIBRARY_PATH="$STATE/lib${LD_LIBRARY_PATH:+:$LD_LIBRARY_PATH}"
export MONO_REGISTRY_PATH="$STATE/registry"
export MONO_IOMAP=all
export PATH="$stubs/bin:$PATH"
export KERNEL32_SYSTEM_DIRECTORY="$STATE/windows/system32"
export WMI_HARDWARE_ROOT="${WMI_HARDWARE_ROOT:-$stubs/machine}"
export WINDOWS_VERSION="${WINDOWS_VERSION:-6.1.7601}"
export INSTALLER_LOG="$STATE/installer.log"
