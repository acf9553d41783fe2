#!/bin/bash
# Starts the HMI with the OPC server stand-in, which takes the console: type item=value lines.
stubs=$(cd "$(dirname "$0")" && pwd)
(sleep 2; mono "$stubs/../001_ArduinoEthernetModbusOPC/src/bin/Debug/net48/ArduinoEthernetModbusOPC.exe") &
mono "$stubs/OpcServer/bin/Debug/net48/OpcServer.exe"
