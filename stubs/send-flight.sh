#!/usr/bin/env bash
# Stand-in for the flight simulator's sender: sends the program one field per UDP datagram on
# 127.0.0.1 port 501, as the simulator's side does.
# Usage: stubs/send-flight.sh LATITUDE LONGITUDE HEADING GROUND_SPEED ALTITUDE
#        stubs/send-flight.sh exit
if [ "$1" = exit ]; then
  printf exit > /dev/udp/127.0.0.1/501
  exit
fi
for field in "Latt_$1" "Long_$2" "Dire_$3" "Grvl_$4" "Alti_$5"; do
  printf %s "$field" > /dev/udp/127.0.0.1/501
done
