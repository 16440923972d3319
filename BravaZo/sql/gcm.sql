-- gcm (MySQL): push messages picked up by the mobile gateway.
DROP DATABASE IF EXISTS gcm;
CREATE DATABASE gcm CHARACTER SET utf8mb4 COLLATE utf8mb4_general_ci;
USE gcm;
CREATE TABLE gcm_message (id INT AUTO_INCREMENT PRIMARY KEY, user VARCHAR(50), type VARCHAR(10), jobid VARCHAR(20), messageid VARCHAR(20),
  message TEXT, includePhoto VARCHAR(1));
