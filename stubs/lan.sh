#!/bin/sh
# Stand-in for the LAN the querier serves, so that its queries never reach this machine's
# own network: two network namespaces joined by a veth pair. The querier's side has two
# IPv4 addresses; the host's side has one and joins 239.1.2.3, so that its kernel answers
# each General Query with an IGMPv2 membership report.
# Usage: stubs/lan.sh [command...] - creates what is missing, then runs the command on the
# querier's side. The host's side is the namespace igmp-host.
set -e
Q=igmp-querier H=igmp-host
if ! ip netns list | grep -qw $Q; then
  ip netns del $H 2>/dev/null || true
  ip netns add $Q
  ip netns add $H
  ip link add vquerier netns $Q type veth peer name vhost netns $H
  ip -n $Q addr add 198.51.100.1/24 dev vquerier
  ip -n $Q addr add 198.51.100.2/24 dev vquerier
  ip -n $H addr add 198.51.100.10/24 dev vhost
  ip -n $H addr add 239.1.2.3/32 dev vhost autojoin
  for N in $Q $H; do ip -n $N link set lo up; done
  ip -n $Q link set vquerier up
  ip -n $H link set vhost up
fi
[ $# -eq 0 ] || exec ip netns exec $Q "$@"
