# Settings for running VSP and Uninstall on this machine with the stand-ins that README.md names,
# sourced from the checkout's top folder.
export MONO_IOMAP=all
export MONO_REGISTRY_PATH="${MONO_REGISTRY_PATH:-$PWD/registry}"
export VSP_PIPE_DIR="${VSP_PIPE_DIR:-/tmp/vsp-pipe}"
export ET60WF60_DEVICES="${ET60WF60_DEVICES:-$PWD/out/devices.txt}"
export PATH="$PWD/stubs/bin:$PATH"
# The registry that the installer leaves: the first run pending, the Run key, the service's key.
machine="$MONO_REGISTRY_PATH/LocalMachine/software"
if [ ! -d "$machine/pritevo" ]; then
    mkdir -p "$machine/pritevo" "$machine/microsoft/windows/currentversion/run" "$machine/eltima software/sec/config"
    printf '<values>\n<value name="Installation" type="string">vspdxp_install.exe</value>\n<value name="SerialNumber" type="string"></value>\n</values>\n' > "$machine/pritevo/values.xml"
fi
